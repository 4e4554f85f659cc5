Imports System.IO
Imports System.Text
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends a drag on box 57. It does nothing unless both box 57 and its partner box 89 hold an
    ''' image.
    ''' </summary>
    Private Sub PictureBox57_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox57.MouseUp
        ' Neither guard reads the mouse button or the mode, so a release over an empty box 57
        ' returns before anything is written. The shared end point in gintXposEnd and gintYposEnd
        ' then still holds whatever the last completed drag stored.
        With PictureBox57
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        ' Box 89 is checked although the event came from box 57. Loading only one box of the pair
        ' therefore leaves box 57 inert to a mouse release, whichever button or mode is used.
        With PictureBox89
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' The right button is tested before the radio buttons, so a right click always sends the
        ' photo to the print image, whatever mode is selected.
        If e.Button = MouseButtons.Right Then
            ' The string key "Pic57" is the only thing that tells the shared drawing routine which
            ' box was clicked. It has to match, character for character, the key that routine
            ' tests.
            DrawPrintImage("Pic57")
            ' The copy runs after the print image is drawn, with the same key. If DrawPrintImage
            ' throws, this step is never reached.
            CopyFilesTotempimage("Pic57")
        ElseIf RadioButton1.Checked = True Then
            ' In mode 1 the only effect of a release is hiding PictureBox9, and only while
            ' CheckBox2 is clear. With CheckBox2 checked, a release in this mode changes nothing
            ' at all.
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton14.Checked = True Then
            ' Mode 14 does exactly what mode 1 does. The three mode branches are separate copies,
            ' so editing only one of them makes the modes behave differently.
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton15.Checked = True Then
            ' Mode 15 is the third identical copy. Because the Else below is reached only when
            ' none of modes 1, 14 and 15 is checked, the crop path serves every other mode,
            ' including the frame modes 2, 16 and 17 used by the move handler.
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        Else
            ' Converts the release point from display pixels to image pixels by dividing by the
            ' box's scale ratio. For example, e.X = 150 with gsngRatioP57 = 0.5 gives 300. The
            ' division is floating-point and CInt rounds to the nearest integer, with halves going
            ' to the even value. A ratio of zero gives Infinity, and CInt then throws
            ' OverflowException.
            gintXposEnd = CInt(e.X / gsngRatioP57)
            ' The Y coordinate uses the same ratio as X, so one scale factor covers both axes. For
            ' example, e.Y = 90 with gsngRatioP57 = 0.5 gives 180.
            gintYposEnd = CInt(e.Y / gsngRatioP57)
            ' The crop routine reads the end point just written together with a start point that
            ' this handler never sets. The start point has to be stored before the drag ends, or
            ' the crop uses whatever an earlier drag left behind.
            DrawSquerePrintImage("Pic57")
        End If
    End Sub

    ''' <summary>
    ''' Draws the crop frame live while the left button is dragged over box 58. It needs images in
    ''' both box 58 and its partner box 90.
    ''' </summary>
    Private Sub PictureBox58_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox58.MouseMove
        ' The pen and the Graphics object are created inside the left-drag branch and disposed at
        ' its end, so nothing is kept between MouseMove events.
        Dim pen As Pen
        Dim g As Graphics
        ' intHeight is recalculated on every left-drag move, but only the RadioButton17 branch
        ' uses it.
        Dim intHeight As Integer

        ' The guards match the release handlers: no frame is drawn unless both box 58 and box 90
        ' hold an image.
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

        ' These empty branches are deliberate: no frame is drawn while the right button is held or
        ' while modes 1, 14 or 15 are selected. Only a left-button drag in the other modes reaches
        ' the drawing code.
        If e.Button = MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = MouseButtons.Left Then
            ' Drawing uses the display start point gintDspXposStart and gintDspYposStart together
            ' with the raw e.X and e.Y. The frame therefore stays in the box's own pixel space and
            ' no ratio is applied, unlike the release handler, which converts to image pixels.
            g = PictureBox58.CreateGraphics()
            ' A dashed three-pixel magenta pen sets the frame apart from the photo underneath. The
            ' width is passed as a Single.
            pen = New Pen(Color.Magenta, 3.0F)
            pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
            ' The frame is drawn on CreateGraphics, which is not kept by the control. Refresh
            ' repaints the box first so the previous frame is erased, and any later repaint also
            ' removes the current one.
            PictureBox58.Refresh()
            ' Height for the 4:3 frame is three quarters of the dragged width, computed as a
            ' Single before CInt rounds it. For example, a width of 200 gives 150, and a width of
            ' 201 gives 150.75, which rounds to 151.
            intHeight = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            ' RadioButton2 draws a free rectangle to the pointer, RadioButton16 a square whose
            ' height equals the width, and RadioButton17 a frame fixed at 4:3. The width is always
            ' e.X minus the stored start X.
            If RadioButton2.Checked = True Then
                ' The free frame takes its width from X and its height from Y. For example, a
                ' start of (40, 30) and a pointer at (240, 180) give a 200 by 150 frame.
                g.DrawRectangle(pen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                ' The square passes the horizontal distance as both width and height, so vertical
                ' pointer movement has no effect. A start of (40, 30) and a pointer at (240, 90)
                ' still give a 200 by 200 frame.
                g.DrawRectangle(pen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                ' The fixed-ratio frame ignores e.Y. A start of (40, 30) and a pointer at (240,
                ' anything) give a width of 200 and an intHeight of 150. If none of RadioButton2,
                ' 16 or 17 is checked, nothing is drawn, but the Refresh above has already erased
                ' any earlier frame.
                g.DrawRectangle(pen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intHeight)
            End If
            ' The Graphics object from CreateGraphics must be disposed on every move, because
            ' MouseMove fires many times per drag.
            g.Dispose()
            ' The pen is released after the Graphics object. Both are recreated on the next move.
            pen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the box 57 handler, paired with box 90 instead of box 89.
    ''' </summary>
    Private Sub PictureBox58_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox58.MouseUp
        ' The guards match box 57, except that the partner that must hold an image is box 90.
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

        ' Right click takes priority over every mode, as for box 57.
        If e.Button = MouseButtons.Right Then
            ' The key "Pic58" directs the shared print routine to box 58. Copying this block for
            ' another box without changing the key would act on box 58 instead.
            DrawPrintImage("Pic58")
            ' As with box 57, the temporary copy runs only after the print image has been drawn
            ' without an exception.
            CopyFilesTotempimage("Pic58")
        ElseIf RadioButton1.Checked = True Then
            ' Modes 1, 14 and 15 each hide PictureBox9 while CheckBox2 is clear, exactly as for
            ' box 57.
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        Else
            ' Same display-to-image conversion as for box 57, using box 58's own ratio. The end
            ' point must be stored before DrawSquerePrintImage runs, since it reads the shared
            ' gintXposEnd and gintYposEnd.
            gintXposEnd = CInt(e.X / gsngRatioP58)
            ' Each box has its own ratio. For example, e.X = 100 with gsngRatioP58 = 0.25 gives
            ' 400. Using box 57's ratio here would put the end point in the wrong place whenever
            ' the two ratios differ.
            gintYposEnd = CInt(e.Y / gsngRatioP58)
            ' The crop is drawn only after both end coordinates have been converted, because the
            ' routine reads them from the shared globals.
            DrawSquerePrintImage("Pic58")
        End If
    End Sub

#Region "マウスホイール"

    ''' <summary>
    ''' Every preview box from 27 to 58 turns pages the same way. Routing through the buttons keeps
    ''' the paging logic in their Click handlers.
    ''' </summary>
    Private Sub PictureBox27_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseWheel
        ' Positive Delta (wheel turned away from the user) clicks Button3. Zero and negative Delta
        ' both click Button4.
        If e.Delta > 0 Then
            ' PerformClick raises Click only when the button can be selected. If Button3 is
            ' disabled or hidden, the wheel does nothing in this direction, so enabling and
            ' disabling the page buttons also controls wheel paging.
            Button3.PerformClick()
        Else
            ' Only the sign of Delta matters. A single event with a Delta of 360 still turns just
            ' one page, and each wheel event produces exactly one click.
            Button4.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Every box from 27 to 58 has its own handler with an identical body, 32 in all. Any change to
    ''' the wheel mapping has to be repeated in each of them.
    ''' </summary>
    Private Sub PictureBox28_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseWheel
        ' The threshold is the same as for box 27, so a zero Delta pages toward Button4 here as
        ' well.
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox29_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox30_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox31_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox32_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox33_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox33.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox34_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox34.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox35_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox35.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox36_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox36.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox37_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox37.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox38_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox38.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox39_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox39.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox40_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox40.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox41_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox41.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox42_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox42.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox43_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox43.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox44_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox44.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox45_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox45.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox46_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox46.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox47_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox47.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox48_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox48.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox49_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox49.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox50_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox50.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox51_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox51.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox52_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox52.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox53_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox53.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox54_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox54.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox55_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox55.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    Private Sub PictureBox56_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox56.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the mouse-up handler for the same box, this handler makes no Image check. Scrolling
    ''' over an empty box 57 still turns the page.
    ''' </summary>
    Private Sub PictureBox57_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox57.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Box 58 is the last of the 32 wheel handlers. As with box 57, scrolling works whether or not
    ''' box 58 or its partner box 90 holds an image.
    ''' </summary>
    Private Sub PictureBox58_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox58.MouseWheel
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If
    End Sub
#End Region

#Region "写真クリア"

    '==================================================
    '写真クリア
    Public Sub ClearPicBox()
        ''''''''''''''''''''''''''''''
        'プレビュー全てクリア
        ''''''''''''''''''''''''''''''
        With PictureBox1
            ' Clears the first set of preview boxes: 1, 3, 4, 5 and 27 through 58. Each image is
            ' disposed before the reference is dropped, so its GDI+ memory is released at once.
            ' Setting Nothing afterwards stops the box from painting a disposed image, which would
            ' throw. Empty boxes are skipped, so calling this twice is harmless.
            If .Image Is Nothing = False Then
                ' Dispose acts on the image object itself, not on the box. Any other reference to
                ' the same Image, whether in another box or in a variable, is left pointing at a
                ' disposed object.
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' Boxes 3, 4 and 5 are cleared together with box 1, while boxes 2, 6, 7 and 8 belong to
        ' the second routine. The box numbers alone do not show which routine owns a box.
        With PictureBox3
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox4
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox5
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' From here the routine clears boxes 27 to 58, the same boxes that turn pages with the
        ' wheel. Boxes 57 and 58 among them also take crop drags.
        With PictureBox27
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox28
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox29
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox30
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox31
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox32
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox33
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox34
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox35
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox36
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox37
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox38
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox39
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox40
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox41
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox42
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox43
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox44
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox45
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox46
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox47
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox48
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox49
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox50
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox51
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox52
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox53
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox54
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox55
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox56
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' Once box 57 is cleared, its mouse-up handler returns at the first guard, even while box
        ' 89 still holds an image.
        With PictureBox57
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' Clearing box 58 has the same effect on its move and release handlers: both stop acting
        ' until an image is loaded into box 58 again.
        With PictureBox58
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

    End Sub

    ''' <summary>
    ''' Clears the second set: 2, 6, 7, 8 and 59 through 90. Boxes 59 to 90 mirror 27 to 58 with an
    ''' offset of 32, as the mouse handlers pair 57 with 89 and 58 with 90. Both clear routines must
    ''' be kept in step when boxes are added.
    ''' </summary>
    Public Sub ClearPicBoxSecnd()
        ''''''''''''''''''''''''''''''
        'プレビュー全てクリア
        ''''''''''''''''''''''''''''''
        With PictureBox2
            ' Each block stands on its own, so the order in which the boxes are cleared does not
            ' affect the result.
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox6
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox7
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox8
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' Box 59 begins the mirrored range and pairs with box 27. For example, 27 + 32 = 59 and 58
        ' + 32 = 90.
        With PictureBox59
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

        With PictureBox60
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox61
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox62
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox63
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox64
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox65
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox66
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox67
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox68
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox69
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox70
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox71
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox72
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox73
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox74
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox75
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox76
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox77
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox78
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox79
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox80
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox81
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox82
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox83
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox84
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox85
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox86
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox87
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox88
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' Clearing box 89 turns off the box 57 handlers through their partner check, even if box
        ' 57 keeps its image.
        With PictureBox89
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' Box 90 is the partner tested by both box 58 handlers. Once it is empty, drags and
        ' releases on box 58 have no effect.
        With PictureBox90
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
#End Region

#Region "写真削除"

    '==================================================
    '写真削除
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        ' Clicking a photo removes it together with its partner box eight numbers higher, so 10 to
        ' 17 pair with 18 to 25. Clicking an empty box changes nothing.
        With PictureBox10
            ' The sender argument is ignored. Each of the eight handlers names its own two boxes,
            ' so changing a pairing means editing the With targets, not only the Handles clause.
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        ' The partner is cleared even if box 10 was already empty, so a stray image left in box 18
        ' is also removed.
        With PictureBox18
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub

    '==================================================
    '写真削除
    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Box 11 pairs with box 19 (11 + 8 = 19). The partner is cleared whether or not box 11
        ' held an image.
        With PictureBox11
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox19
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
    '==================================================
    '写真削除
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' Box 12 pairs with box 20. The two blocks do not depend on each other, so clearing one
        ' box never prevents the other from being cleared.
        With PictureBox12
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox20
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
    '==================================================
    '写真削除
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Box 13 pairs with box 21, following the same offset of eight.
        With PictureBox13
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox21
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
    '==================================================
    '写真削除
    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click

        ' Box 14 pairs with box 22.
        With PictureBox14
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox22
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
    '==================================================
    '写真削除
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click

        ' Box 15 pairs with box 23.
        With PictureBox15
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox23
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
    '==================================================
    '写真削除
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click

        ' Box 16 pairs with box 24.
        With PictureBox16
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox24
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
    '==================================================
    '写真削除
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click

        ' Box 17 pairs with box 25, the last pair in the range 10 to 17.
        With PictureBox17
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
        With PictureBox25
            If .Image Is Nothing = False Then
                .Image.Dispose()
                .Image = Nothing
            End If
        End With
    End Sub
#End Region

    '==================================================
    '解除
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' The path is assembled from the startup folder and a fixed file name, after the code
        ' check has passed.
        Dim strFilePath As String
        Dim strDir As String = ""
        Dim strFileName As String = ""
        ' The text is compared exactly as typed, with no Trim. A leading or trailing space makes
        ' the match fail, and under the default Option Compare Binary the letter case must match
        ' as well.
        Dim strLicense As String = ""
        Dim svdrv As StreamWriter

        ' Appending an empty string turns a Nothing Text into an empty string, so the Select Case
        ' never sees Nothing.
        strLicense = TextBox5.Text & ""

        ' The typed code must match the single literal exactly. Any other value, including an
        ' empty box, shows the error and returns before any file is touched.
        Select Case strLicense
            ' This case is the only route to the file write below.
            Case "enjoymomiji"
                MsgBox("ご購入ありがとうございます。")
            Case Else
                MsgBox("ライセンスコードが違います。")
                ' Returning here means a wrong code neither creates nor changes the file, and a
                ' ParamRoot.dat written by an earlier unlock stays as it was.
                Exit Sub
        End Select

        ' The unlock marker is written next to the executable, so it depends on the program folder
        ' being writable. The thank-you message has already been shown when the file is opened, so
        ' a failed write throws after the user has seen it.
        strDir = Application.StartupPath
        ' The file name is fixed, so any code that reads the marker has to look for this exact
        ' name in the startup folder.
        strFileName = "ParamRoot.dat"
        ' Application.StartupPath has no trailing separator, so one is inserted between the folder
        ' and the file name.
        strFilePath = strDir & IO.Path.DirectorySeparatorChar & strFileName
        ' Append is False, so an existing ParamRoot.dat is overwritten rather than extended.
        ' Encoding.Default is the system ANSI code page, so whatever reads this file must use the
        ' same encoding.
        svdrv = New StreamWriter(strFilePath, False, Encoding.Default)
        ' The content is a fixed literal followed by a run of commas. It is written with Write
        ' rather than WriteLine, so the file ends without a line terminator. A reader that splits
        ' on commas gets the literal as the first field and empty fields after it.
        svdrv.Write("daltaromomiji,,,,,,,,,,,,")
        '閉じる
        svdrv.Close()

    End Sub

    ''' <summary>
    ''' Handling both Click and SelectedIndexChanged keeps the date current whether the user clicks
    ''' the list or the selection changes by keyboard or in code. On Click, Text can still hold the
    ''' earlier choice; SelectedIndexChanged then overwrites it. Replace removes every slash, other
    ''' separators pass through unchanged, and an empty Text gives an empty string.
    ''' </summary>
    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click, ComboBox1.SelectedIndexChanged
        ' 全ての写真はそのまま、日付は yyyy/MM/dd → yyyyMMdd
        gstrSelectedDate = Replace(ComboBox1.Text & "", "/", "")
    End Sub

End Class
