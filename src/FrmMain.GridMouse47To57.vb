' Gives PictureBox47 through PictureBox57 a shared drag-to-select behaviour. While the left button
' is held, MouseMove repaints the box and draws a magenta dashed rubber-band rectangle from the
' shared start point gintDspXposStart/gintDspYposStart to the cursor. The rectangle is free,
' square or 4:3 wide-to-high, depending on RadioButton2, RadioButton16 or RadioButton17. On
' release, MouseUp divides the cursor position by the box's own gsngRatioP value into
' gintXposEnd/gintYposEnd and passes the box's key string, such as "Pic47", to
' DrawSquerePrintImage; a right-button release instead calls DrawPrintImage and then
' CopyFilesTotempimage with that key. Every handler does nothing unless both its own box and its
' partner (PictureBox79 through PictureBox89) hold an image, and the start fields are only read
' here, so they must already be set when a drag arrives.
Option Explicit On

Imports System.Resources
Imports Microsoft.Win32
Imports System

Imports System.Runtime

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports Microsoft.VisualBasic


Imports EnjoyAlbum.FrmMain

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the live selection outline for PictureBox47 during a left-button drag. It paints
    ''' straight onto the control surface rather than into the image, so the outline lasts only
    ''' until the next repaint.
    ''' </summary>
    Private Sub PictureBox47_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox47.MouseMove
        If PictureBox47.Image Is Nothing Then
            Exit Sub
        End If
        ' PictureBox79 is the partner checked for PictureBox47; if either image is empty the move
        ' is ignored.
        If PictureBox79.Image Is Nothing Then
            Exit Sub
        End If
        ' Right-button drags draw nothing; a right-button release is handled separately in
        ' PictureBox47_MouseUp.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        ' RadioButton1, RadioButton14 and RadioButton15 each switch off outline drawing; the
        ' release handler gives the same three options a separate path that may hide PictureBox9.
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        ' A plain hover with no button held passes every guard above but ends here without
        ' repainting, so only a left-button drag touches the display.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' CreateGraphics gives a surface valid only for this event, so both the Graphics
            ' object and the pen are disposed at the end of the block; otherwise each mouse move
            ' would hold on to another GDI handle.
            Dim objG As System.Drawing.Graphics = PictureBox47.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            ' Refresh repaints the box synchronously from its image, erasing the outline drawn on
            ' the previous move; without it every move would leave another rectangle behind.
            PictureBox47.Refresh()
            Const instRatio As Single = 3 / 4
            ' Height for the 4:3 option, three quarters of the dragged width. Storing the Single
            ' product in an Integer rounds ties to even: a width of 80 gives 60, a width of 10
            ' gives 7.5 which becomes 8, and a width of 6 gives 4.5 which becomes 4.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            ' Sizes are differences from the start point in raw display pixels, so dragging left
            ' of or above the start gives negative values. Free option: start 100,50 and cursor
            ' 180,110 give an 80 by 60 outline.
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                ' Square option: the height repeats the horizontal drag and e.Y is ignored, so
                ' start X 100 and cursor X 150 give a 50 by 50 outline wherever the cursor is
                ' vertically.
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                ' If none of RadioButton2, RadioButton16 or RadioButton17 is checked, the box has
                ' still been refreshed but no outline is drawn.
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Ends a PictureBox47 gesture on button release. It chooses between the right-click print
    ''' path, the mode-only path that may hide PictureBox9, and the rectangle path that records the
    ''' end point.
    ''' </summary>
    Private Sub PictureBox47_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox47.MouseUp
        If PictureBox47.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox79.Image Is Nothing Then
            Exit Sub
        End If
        ' The right button is tested before any radio button, so a right-click release prints and
        ' copies even while RadioButton1, RadioButton14 or RadioButton15 is checked.
        ' DrawPrintImage runs before CopyFilesTotempimage, and both receive the key "Pic47" naming
        ' this box.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic47")
            CopyFilesTotempimage("Pic47")
            Exit Sub
        End If
        ' With RadioButton1 checked, PictureBox9 is hidden unless CheckBox2 is checked; no end
        ' point is stored and DrawSquerePrintImage is not called.
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        ' RadioButton14 gets exactly the same handling as RadioButton1.
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' Unlike the outline in MouseMove, which uses raw display pixels, the end point is divided
        ' by gsngRatioP47: e.X 300 with a ratio of 1.5 gives 200. Left, middle and extra-button
        ' releases all reach this point, because only the right button was filtered out.
        gintXposEnd = e.X / gsngRatioP47
        gintYposEnd = e.Y / gsngRatioP47
        ' Called for every release that gets this far, including when no shape option is checked
        ' and no outline was shown; the shape choice is not passed, only the key "Pic47".
        DrawSquerePrintImage("Pic47")
    End Sub

    ''' <summary>
    ''' Same outline drawing as PictureBox47_MouseMove, applied to PictureBox48 and gated on
    ''' PictureBox80. The start point comes from the same shared fields; every move handler here
    ''' reads them and none of them writes them.
    ''' </summary>
    Private Sub PictureBox48_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox48.MouseMove
        If PictureBox48.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox80.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox48.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            ' Refresh runs before drawing so that the new outline lies on top of the freshly
            ' repainted image instead of being wiped by it.
            PictureBox48.Refresh()
            Const instRatio As Single = 3 / 4
            ' For the 4:3 option, start X 40 and cursor X 120 give a width of 80 and a height of
            ' 60.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox48, using partner PictureBox80, key "Pic48" and ratio
    ''' gsngRatioP48, with the same three-way split as PictureBox47_MouseUp.
    ''' </summary>
    Private Sub PictureBox48_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox48.MouseUp
        If PictureBox48.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox80.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic48")
            CopyFilesTotempimage("Pic48")
            Exit Sub
        End If
        ' The three mode checks share one body, so whichever is checked, PictureBox9 keeps its
        ' current visibility only when CheckBox2 is checked.
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' With gsngRatioP48 at 2, a release at 240,160 stores an end point of 120,80.
        gintXposEnd = e.X / gsngRatioP48
        gintYposEnd = e.Y / gsngRatioP48
        DrawSquerePrintImage("Pic48")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox49, skipped while PictureBox81 has no image.
    ''' </summary>
    Private Sub PictureBox49_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox49.MouseMove
        If PictureBox49.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox81.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox49.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox49.Refresh()
            Const instRatio As Single = 3 / 4
            ' Dragging left also works numerically: start X 200 and cursor X 120 give a width of
            ' -80 and a 4:3 height of -60.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox49 with key "Pic49" and partner PictureBox81.
    ''' </summary>
    Private Sub PictureBox49_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox49.MouseUp
        If PictureBox49.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox81.Image Is Nothing Then
            Exit Sub
        End If
        ' The right-button path returns before the end fields are assigned, so
        ' gintXposEnd/gintYposEnd keep whatever an earlier release stored.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic49")
            CopyFilesTotempimage("Pic49")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' A ratio below 1 enlarges the point: with gsngRatioP49 at 0.5, e.X 100 stores 200.
        gintXposEnd = e.X / gsngRatioP49
        gintYposEnd = e.Y / gsngRatioP49
        DrawSquerePrintImage("Pic49")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox50, gated on PictureBox82. The Image checks come first, so an
    ''' empty box ignores every button, including the left.
    ''' </summary>
    Private Sub PictureBox50_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox50.MouseMove
        If PictureBox50.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox82.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox50.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            ' The repaint comes from the box's own Image, so only what is drawn after this call
            ' shows as the current outline.
            PictureBox50.Refresh()
            Const instRatio As Single = 3 / 4
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox50 with key "Pic50", partner PictureBox82 and ratio
    ''' gsngRatioP50.
    ''' </summary>
    Private Sub PictureBox50_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox50.MouseUp
        If PictureBox50.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox82.Image Is Nothing Then
            Exit Sub
        End If
        ' Right-button releases still require both images, because the Image checks come before
        ' this test.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic50")
            CopyFilesTotempimage("Pic50")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' The X and Y coordinates share the single ratio gsngRatioP50, so both axes are scaled
        ' alike.
        gintXposEnd = e.X / gsngRatioP50
        gintYposEnd = e.Y / gsngRatioP50
        DrawSquerePrintImage("Pic50")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox51, gated on PictureBox83.
    ''' </summary>
    Private Sub PictureBox51_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox51.MouseMove
        If PictureBox51.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox83.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox51.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox51.Refresh()
            Const instRatio As Single = 3 / 4
            ' The 3/4 constant is a Single, and the product is rounded only when stored in
            ' intTemp, so the outline height is always a whole pixel.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                ' A square drag that moves only vertically has width zero, giving a zero-by-zero
                ' outline.
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox51 with key "Pic51" and partner PictureBox83.
    ''' </summary>
    Private Sub PictureBox51_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox51.MouseUp
        If PictureBox51.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox83.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic51")
            CopyFilesTotempimage("Pic51")
            Exit Sub
        End If
        ' Hiding PictureBox9 happens only on release; the matching MouseMove guard merely
        ' suppresses the outline.
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' With gsngRatioP51 at 1 the stored end point equals the raw release position.
        gintXposEnd = e.X / gsngRatioP51
        gintYposEnd = e.Y / gsngRatioP51
        DrawSquerePrintImage("Pic51")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox52, gated on PictureBox84.
    ''' </summary>
    Private Sub PictureBox52_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox52.MouseMove
        If PictureBox52.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox84.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox52.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox52.Refresh()
            Const instRatio As Single = 3 / 4
            ' Start X 0 and cursor X 4 give a width of 4 and a height of exactly 3, so no rounding
            ' is needed.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox52 with key "Pic52" and partner PictureBox84.
    ''' </summary>
    Private Sub PictureBox52_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox52.MouseUp
        If PictureBox52.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox84.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic52")
            CopyFilesTotempimage("Pic52")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' Only the end point is stored here; the start point DrawSquerePrintImage may pair it with
        ' is whatever the shared start fields already hold.
        gintXposEnd = e.X / gsngRatioP52
        gintYposEnd = e.Y / gsngRatioP52
        DrawSquerePrintImage("Pic52")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox53, gated on PictureBox85.
    ''' </summary>
    Private Sub PictureBox53_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox53.MouseMove
        If PictureBox53.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox85.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox53.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox53.Refresh()
            Const instRatio As Single = 3 / 4
            ' Only the RadioButton17 branch uses this value, although it is computed on every
            ' left-button move.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox53 with key "Pic53" and partner PictureBox85.
    ''' </summary>
    Private Sub PictureBox53_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox53.MouseUp
        If PictureBox53.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox85.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic53")
            CopyFilesTotempimage("Pic53")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' End point scaled by gsngRatioP53; for a ratio of 1.25, a release at 250,125 stores
        ' 200,100.
        gintXposEnd = e.X / gsngRatioP53
        gintYposEnd = e.Y / gsngRatioP53
        DrawSquerePrintImage("Pic53")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox54, gated on PictureBox86.
    ''' </summary>
    Private Sub PictureBox54_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox54.MouseMove
        If PictureBox54.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox86.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox54.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            ' Erases the previous outline before the next one is drawn.
            PictureBox54.Refresh()
            Const instRatio As Single = 3 / 4
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox54 with key "Pic54" and partner PictureBox86.
    ''' </summary>
    Private Sub PictureBox54_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox54.MouseUp
        If PictureBox54.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox86.Image Is Nothing Then
            Exit Sub
        End If
        ' Print and copy run in this fixed order with the same key, and the handler exits before
        ' any mode check.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic54")
            CopyFilesTotempimage("Pic54")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' End point scaled by gsngRatioP54 before DrawSquerePrintImage is called.
        gintXposEnd = e.X / gsngRatioP54
        gintYposEnd = e.Y / gsngRatioP54
        DrawSquerePrintImage("Pic54")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox55, gated on PictureBox87.
    ''' </summary>
    Private Sub PictureBox55_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox55.MouseMove
        If PictureBox55.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox87.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox55.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox55.Refresh()
            Const instRatio As Single = 3 / 4
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                ' Height equals width here, so the square grows and shrinks with horizontal
                ' movement only.
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox55 with key "Pic55" and partner PictureBox87.
    ''' </summary>
    Private Sub PictureBox55_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox55.MouseUp
        If PictureBox55.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox87.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic55")
            CopyFilesTotempimage("Pic55")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        ' With RadioButton15 checked, the handling is the same as for RadioButton1 and
        ' RadioButton14.
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' End point scaled by gsngRatioP55; the outline drawn during the drag was not scaled.
        gintXposEnd = e.X / gsngRatioP55
        gintYposEnd = e.Y / gsngRatioP55
        DrawSquerePrintImage("Pic55")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox56, gated on PictureBox88.
    ''' </summary>
    Private Sub PictureBox56_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox56.MouseMove
        If PictureBox56.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox88.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            Dim objG As System.Drawing.Graphics = PictureBox56.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox56.Refresh()
            Const instRatio As Single = 3 / 4
            ' Start X 10 and cursor X 15 give 3.75, stored as 4.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox56 with key "Pic56" and partner PictureBox88.
    ''' </summary>
    Private Sub PictureBox56_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox56.MouseUp
        If PictureBox56.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox88.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic56")
            CopyFilesTotempimage("Pic56")
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
            Exit Sub
        End If

        ' End point scaled by gsngRatioP56 before the shared rectangle routine runs.
        gintXposEnd = e.X / gsngRatioP56
        gintYposEnd = e.Y / gsngRatioP56
        DrawSquerePrintImage("Pic56")
    End Sub

    ''' <summary>
    ''' Outline drawing for PictureBox57, gated on PictureBox89, with the same guard order, repaint
    ''' and shape options as the other move handlers.
    ''' </summary>
    Private Sub PictureBox57_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox57.MouseMove
        If PictureBox57.Image Is Nothing Then
            Exit Sub
        End If
        If PictureBox89.Image Is Nothing Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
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
            ' Graphics and pen are created on each qualifying move and disposed at the end of the
            ' block, so nothing is kept between moves.
            Dim objG As System.Drawing.Graphics = PictureBox57.CreateGraphics
            Dim myPen1 As New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen1.DashStyle = Drawing2D.DashStyle.Dash

            PictureBox57.Refresh()
            Const instRatio As Single = 3 / 4
            ' A 4:3 drag of width 120 gives a height of 90.
            Dim intTemp As Integer = (e.X - gintDspXposStart) * instRatio
            If RadioButton2.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objG.DrawRectangle(myPen1, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intTemp)
            End If
            objG.Dispose()
            myPen1.Dispose()
        End If
    End Sub

End Class
