' Handles mouse presses on a row of picture boxes and renders one box's image into a smaller
' preview. Each MouseDown handler for PictureBox27 through PictureBox55 first requires an image
' both in its own box and in a partner box numbered 32 higher, so 27 pairs with 59 and 55 pairs
' with 87. It then ignores the right button and, depending on whether RadioButton1, RadioButton14
' or RadioButton15 is checked, calls that partner's DispPicNNtoPic9 routine with "ALL", "R90" or
' "L90". When none of the three is checked, the press is stored in shared globals, both raw and
' divided by that box's gsngRatioP value. DispPic90toPic58 separately fits PictureBox90's image
' into PictureBox58 and publishes the scale it used in gsngRatioP58.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws PictureBox90's image into a new bitmap sized to PictureBox58, scaled by one uniform
    ''' factor so that PictureBox90's whole area fits, and stores that factor in gsngRatioP58. If
    ''' PictureBox90 has no image it returns at once, leaving the existing preview and gsngRatioP58
    ''' unchanged.
    ''' </summary>
    Public Sub DispPic90toPic58(ByVal pstrPathFile As String)
        Dim objGraphicsL As Graphics
        Dim lngWidth As Long
        Dim lngHeight As Long
        Dim lngWidthP90 As Long
        Dim lngHeightP90 As Long
        Dim sngRatio As Single
        Dim sngRatioXP58 As Single
        Dim sngRatioYP58 As Single
        ' Eleven slots (0 to 10) are allocated, but only slots 1 and 2 receive text, and each of
        ' those is drawn as one line of the overlay below.
        Dim strImageInfo(10) As String

        With PictureBox90

            If .Image Is Nothing Then
                Exit Sub
            End If

            ' Sizes come from the controls, not from the image's own pixels, because the image is
            ' drawn stretched to exactly PictureBox90's width and height below.
            lngWidth = PictureBox58.Width
            lngHeight = PictureBox58.Height
            lngWidthP90 = PictureBox90.Width
            lngHeightP90 = PictureBox90.Height

            ' Both ratios are Single divisions, so PictureBox90 needs a nonzero width and height
            ' for the result to be finite.
            sngRatioXP58 = CSng(lngWidth) / CSng(lngWidthP90)
            sngRatioYP58 = CSng(lngHeight) / CSng(lngHeightP90)
            sngRatio = sngRatioXP58

            ' This keeps the smaller ratio so that both the scaled width and height fit. For
            ' example, PictureBox58 at 200x150 and PictureBox90 at 400x200 give 0.5 and 0.75, so
            ' 0.5 is used; the drawing then fills 200x100 and leaves a 50-pixel band of background
            ' at the bottom. On a tie the Y ratio is taken, which is the same value.
            If sngRatioXP58 >= sngRatioYP58 Then
                sngRatio = sngRatioYP58
            End If
            ' Stored globally so that a click on PictureBox58 can be turned back into PictureBox90
            ' units by dividing, the same way the handlers below divide by their gsngRatioP
            ' values. With a ratio of 0.5, a click at X=80 maps to 160.
            gsngRatioP58 = sngRatio

            With PictureBox58
                ' StretchImage has no visible effect while the bitmap matches the control's size.
                ' It would only stretch the preview if PictureBox58 were resized without this
                ' method being called again.
                .SizeMode = PictureBoxSizeMode.StretchImage
                ' A new bitmap is made on every call, so each render starts from a blank surface
                ' instead of drawing over the previous preview.
                .Image = New Bitmap(.Width, .Height)
                objGraphicsL = Graphics.FromImage(.Image)

            End With
            With objGraphicsL
                ' Filling the bitmap with the form's background colour is what shows in the margin
                ' left by the aspect-preserving fit. Resetting the transform makes sure the scale
                ' set next starts from identity.
                .Clear(Me.BackColor)
                .ResetTransform()
            End With

            ' From here on, every coordinate and font size given to this Graphics is in
            ' PictureBox90 units and is multiplied by the ratio to get PictureBox58 pixels.
            objGraphicsL.ScaleTransform(sngRatio, sngRatio)
            ' The image is drawn at PictureBox90's full width and height in unscaled units, which
            ' the transform maps to ratio times that size in the bitmap.
            objGraphicsL.DrawImage(PictureBox90.Image, 0, 0, PictureBox90.Width, PictureBox90.Height)

            ' The preview is repainted before any overlay is drawn; the overlay branch reassigns
            ' Image afterwards so its additions also appear.
            PictureBox58.Refresh()

            '--- 評価版は背景に文字をうつす ----
            If gstrLicense = "00" Then
                ' The text overlay is drawn only when gstrLicense equals "00"; any other value
                ' leaves the scaled image as it is.
                strImageInfo(1) = "評価版です。"
                strImageInfo(2) = "評価版です。"
                ' The font is set on PictureBox58 itself and then reused for drawing. Its size of
                ' 30 is also scaled, so at a ratio of 0.5 the text comes out at about half that
                ' size.
                PictureBox58.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 30.0!)
                ' Positions are in PictureBox90 units because the scale transform is still active.
                ' With PictureBox90 at 400x200 and a ratio of 0.5, the first line starts at (150,
                ' 50), which appears at (75, 25). The second line starts at (150, 150), which
                ' appears at (75, 75).
                objGraphicsL.DrawString(strImageInfo(1), PictureBox58.Font, Brushes.GreenYellow, PictureBox90.Width / 2 - 50, PictureBox90.Height / 2 - 50)
                objGraphicsL.DrawString(strImageInfo(2), PictureBox58.Font, Brushes.GreenYellow, PictureBox90.Width / 2 - 50, PictureBox90.Height / 2 + 50)
                ' Assigning the same bitmap back makes PictureBox58 repaint, so the text drawn
                ' after the earlier Refresh becomes visible.
                PictureBox58.Image = PictureBox58.Image
            End If
            ' Only the Graphics object is released here; the bitmap remains as PictureBox58's
            ' image.
            objGraphicsL.Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Acts when PictureBox27 is pressed, once both PictureBox27 and PictureBox59 hold images. Any
    ''' button other than the right one, whether left, middle or an extra button, triggers the
    ''' action, and it runs on the press itself without waiting for release.
    ''' </summary>
    Private Sub PictureBox27_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseDown
        With PictureBox27
            ' Pressing an empty box does nothing, so clicks made before an image is loaded leave
            ' the trimming globals unchanged.
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If
        End With
        ' Without an image in PictureBox59 the press is ignored, even if PictureBox27 shows one;
        ' DispPic59toPic9 is then never reached.
        With PictureBox59
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' Right-button presses land in this empty branch and change nothing.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' The radio buttons are tested in a fixed order. If RadioButton1 were checked together
            ' with RadioButton14 or RadioButton15, "ALL" would win.
            If RadioButton1.Checked = True Then
                'MAT モード
                '３５イメージ変換
                DispPic59toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic59toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic59toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP27
                ' Dividing by gsngRatioP27 undoes the display scale, as the X line above also
                ' does. For example, a press at (60, 45) with a ratio of 0.25 stores (240, 180) as
                ' the start point. The ratio must be nonzero.
                gintYposStart = e.Y / gsngRatioP27
                ' The raw press position is kept alongside the scaled one, so readers of these
                ' globals get the same start point in both box pixels and image units.
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors the PictureBox27 handler one slot along: PictureBox28 pairs with PictureBox60, calls
    ''' DispPic60toPic9 and scales by gsngRatioP28.
    ''' </summary>
    Private Sub PictureBox28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseDown
        With PictureBox28
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' Both image checks must pass before any mode is applied; an empty PictureBox60 stops the
        ' press here.
        With PictureBox60
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic60toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic60toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic60toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP28
                ' With gsngRatioP28 = 0.5, a press at (100, 30) gives an image-unit start of (200,
                ' 60), while the display pair below keeps (100, 30).
                gintYposStart = e.Y / gsngRatioP28
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox29 works with PictureBox61 and gsngRatioP29. The mode radio buttons are shared by
    ''' every handler in this class, so one choice applies to whichever box is pressed.
    ''' </summary>
    Private Sub PictureBox29_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseDown
        With PictureBox29
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox61
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' Only the right button is excluded; a middle-button press is handled exactly like a left
        ' press.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic61toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic61toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic61toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP29
                ' A ratio above 1, such as 2.0, shrinks the stored position: a press at (300, 120)
                ' becomes (150, 60).
                gintYposStart = e.Y / gsngRatioP29
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handler for PictureBox30, paired with PictureBox62 and scaled by gsngRatioP30.
    ''' </summary>
    Private Sub PictureBox30_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseDown
        With PictureBox30
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox62
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' Because the button test comes after both image checks, a right press on an empty box is
        ' also a no-op.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic62toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic62toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic62toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP30
                ' The start globals are shared by every handler here, so pressing PictureBox30
                ' overwrites any start point recorded from another box. With gsngRatioP30 = 0.5, a
                ' press at (35, 21) stores (70, 42).
                gintYposStart = e.Y / gsngRatioP30
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox31 and PictureBox63 form this slot, which is scaled by gsngRatioP31.
    ''' </summary>
    Private Sub PictureBox31_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseDown
        With PictureBox31
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox63
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' RadioButton1 is checked first, then RadioButton14, then RadioButton15. The trimming
            ' branch is reached only when none of the three is checked.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic63toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic63toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic63toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP31
                ' For example, with gsngRatioP31 = 0.8 a press at (40, 64) stores (50, 80).
                gintYposStart = e.Y / gsngRatioP31
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' Slot for PictureBox32 and its partner PictureBox64, using gsngRatioP32.
    ''' </summary>
    Private Sub PictureBox32_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseDown
        With PictureBox32
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' Returning here when PictureBox64 is empty means not even the trimming start is recorded
        ' for this box.
        With PictureBox64
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic64toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic64toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic64toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP32
                ' gsngRatioP32 must already hold the scale at which PictureBox32 shows its image.
                ' A value left over from another image maps to the wrong scale, and zero gives an
                ' infinite quotient.
                gintYposStart = e.Y / gsngRatioP32
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox33 drives DispPic65toPic9, and PictureBox65 must hold an image for anything to
    ''' happen.
    ''' </summary>
    Private Sub PictureBox33_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox33.MouseDown
        With PictureBox33
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox65
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' Each mode passes only a short code string: "ALL" here, and "R90" or "L90" for the
            ' two other options.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic65toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic65toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic65toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP33
                ' With gsngRatioP33 = 0.4, a press at (20, 10) becomes a start of (50, 25).
                gintYposStart = e.Y / gsngRatioP33
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox34 pairs with PictureBox66 and uses the ratio gsngRatioP34.
    ''' </summary>
    Private Sub PictureBox34_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox34.MouseDown
        With PictureBox34
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox66
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' The empty right-button branch leaves every global as it was.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic66toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic66toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic66toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP34
                ' A press at the top-left corner (0, 0) maps to (0, 0) for any nonzero ratio;
                ' other points scale away from that corner.
                gintYposStart = e.Y / gsngRatioP34
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles PictureBox35, whose partner is PictureBox67 and whose scale is gsngRatioP35.
    ''' </summary>
    Private Sub PictureBox35_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox35.MouseDown
        With PictureBox35
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' The checks run in order, the pressed box first and then its partner, and either one
        ' failing ends the handler.
        With PictureBox67
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic67toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic67toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic67toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP35
                ' With gsngRatioP35 = 1.0 the image and display positions coincide; for example,
                ' (75, 90) is stored in both pairs.
                gintYposStart = e.Y / gsngRatioP35
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox36 pairs with PictureBox68 and scales by gsngRatioP36.
    ''' </summary>
    Private Sub PictureBox36_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox36.MouseDown
        With PictureBox36
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox68
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' If RadioButton14 is checked, DispPic68toPic9 receives "R90"; if RadioButton15 is
            ' checked, it receives "L90".
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic68toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic68toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic68toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP36
                ' With gsngRatioP36 = 0.6, a press at (90, 30) becomes (150, 50).
                gintYposStart = e.Y / gsngRatioP36
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox37 pairs with PictureBox69 and uses gsngRatioP37.
    ''' </summary>
    Private Sub PictureBox37_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox37.MouseDown
        With PictureBox37
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox69
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' In the three conversion modes, the press position is not passed on; only which box
            ' was pressed matters.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic69toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic69toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic69toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP37
                ' With gsngRatioP37 = 0.75, a press at (150, 60) stores (200, 80).
                gintYposStart = e.Y / gsngRatioP37
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox38 pairs with PictureBox70 and uses gsngRatioP38.
    ''' </summary>
    Private Sub PictureBox38_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox38.MouseDown
        With PictureBox38
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox70
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' Right presses are filtered here, after the image checks, so they never reach any mode.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic70toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic70toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic70toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP38
                ' With gsngRatioP38 = 1.25, meaning the image is shown enlarged, a press at (100,
                ' 50) stores (80, 40).
                gintYposStart = e.Y / gsngRatioP38
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox39 pairs with PictureBox71 and scales by gsngRatioP39.
    ''' </summary>
    Private Sub PictureBox39_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox39.MouseDown
        With PictureBox39
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox71
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' Choosing the RadioButton1 branch sends "ALL" to DispPic71toPic9 and skips the
            ' trimming globals entirely.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic71toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic71toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic71toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP39
                ' With gsngRatioP39 = 0.2, a press at (12, 8) stores (60, 40).
                gintYposStart = e.Y / gsngRatioP39
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox40 pairs with PictureBox72 and uses gsngRatioP40.
    ''' </summary>
    Private Sub PictureBox40_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox40.MouseDown
        With PictureBox40
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' An empty PictureBox72 makes presses on PictureBox40 do nothing in every mode.
        With PictureBox72
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic72toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic72toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic72toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP40
                ' With gsngRatioP40 = 0.5, a press at (35, 21) stores (70, 42), while the display
                ' pair keeps (35, 21).
                gintYposStart = e.Y / gsngRatioP40
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox41 pairs with PictureBox73 and scales by gsngRatioP41.
    ''' </summary>
    Private Sub PictureBox41_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox41.MouseDown
        With PictureBox41
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox73
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' This is the same filter as in the other slots: only a right press is ignored.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic73toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic73toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic73toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP41
                ' With gsngRatioP41 = 0.25, a press at (10, 5) stores (40, 20).
                gintYposStart = e.Y / gsngRatioP41
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox42 pairs with PictureBox74 and uses gsngRatioP42.
    ''' </summary>
    Private Sub PictureBox42_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox42.MouseDown
        With PictureBox42
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox74
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' The same three radio buttons decide the mode for this slot as for all the others.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic74toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic74toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic74toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP42
                ' With gsngRatioP42 = 0.9, a press at (45, 18) stores (50, 20).
                gintYposStart = e.Y / gsngRatioP42
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox43 pairs with PictureBox75 and scales by gsngRatioP43.
    ''' </summary>
    Private Sub PictureBox43_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox43.MouseDown
        With PictureBox43
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' This slot needs an image in PictureBox75 as well as in PictureBox43 before any mode
        ' runs.
        With PictureBox75
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic75toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic75toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic75toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP43
                ' With gsngRatioP43 = 1.5, a press at (60, 90) stores (40, 60).
                gintYposStart = e.Y / gsngRatioP43
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox44 pairs with PictureBox76 and uses gsngRatioP44.
    ''' </summary>
    Private Sub PictureBox44_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox44.MouseDown
        With PictureBox44
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox76
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' When RadioButton1 is checked, "ALL" is passed to DispPic76toPic9 whatever the other
            ' two buttons show.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic76toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic76toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic76toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP44
                ' With gsngRatioP44 = 0.4, a press at (8, 16) stores (20, 40).
                gintYposStart = e.Y / gsngRatioP44
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox45 pairs with PictureBox77 and scales by gsngRatioP45.
    ''' </summary>
    Private Sub PictureBox45_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox45.MouseDown
        With PictureBox45
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox77
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' A right press leaves any earlier start point in place, even one recorded from a
        ' different box.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic77toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic77toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic77toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP45
                ' With gsngRatioP45 = 0.3, a press at (30, 9) stores (100, 30).
                gintYposStart = e.Y / gsngRatioP45
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox46 pairs with PictureBox78 and uses gsngRatioP46.
    ''' </summary>
    Private Sub PictureBox46_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox46.MouseDown
        With PictureBox46
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' If PictureBox78 has no image, the press ends here before the mode is looked at.
        With PictureBox78
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic78toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic78toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic78toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP46
                ' With gsngRatioP46 = 0.5, a press at (1, 1) stores (2, 2), so a one-pixel move on
                ' screen is two units in the image.
                gintYposStart = e.Y / gsngRatioP46
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox47 pairs with PictureBox79 and scales by gsngRatioP47.
    ''' </summary>
    Private Sub PictureBox47_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox47.MouseDown
        With PictureBox47
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox79
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' The RadioButton1 mode passes "ALL" to DispPic79toPic9; the other two modes pass
            ' their rotation codes.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic79toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic79toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic79toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP47
                ' With gsngRatioP47 = 0.8, a press at (16, 24) stores (20, 30).
                gintYposStart = e.Y / gsngRatioP47
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox48 pairs with PictureBox80 and uses gsngRatioP48.
    ''' </summary>
    Private Sub PictureBox48_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox48.MouseDown
        With PictureBox48
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox80
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' Right presses reach this empty branch only when both images are present, and they still
        ' change nothing.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic80toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic80toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic80toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP48
                ' With gsngRatioP48 = 2.0, a press at (50, 70) stores (25, 35).
                gintYposStart = e.Y / gsngRatioP48
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox49 pairs with PictureBox81 and scales by gsngRatioP49.
    ''' </summary>
    Private Sub PictureBox49_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox49.MouseDown
        With PictureBox49
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox81
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' The trimming branch at the end runs only when none of the three radio buttons is
            ' checked.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic81toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic81toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic81toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP49
                ' With gsngRatioP49 = 0.6, a press at (120, 60) stores (200, 100).
                gintYposStart = e.Y / gsngRatioP49
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox50 pairs with PictureBox82 and uses gsngRatioP50.
    ''' </summary>
    Private Sub PictureBox50_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox50.MouseDown
        With PictureBox50
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' PictureBox82 must hold an image, or the press on PictureBox50 is dropped.
        With PictureBox82
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic82toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic82toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic82toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP50
                ' With gsngRatioP50 = 0.25, a press at (25, 75) stores (100, 300).
                gintYposStart = e.Y / gsngRatioP50
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox51 pairs with PictureBox83 and scales by gsngRatioP51.
    ''' </summary>
    Private Sub PictureBox51_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox51.MouseDown
        With PictureBox51
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox83
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' If RadioButton15 is checked and the two earlier buttons are not, DispPic83toPic9
            ' receives "L90".
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic83toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic83toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic83toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP51
                ' With gsngRatioP51 = 0.5, a press at (7, 9) stores (14, 18).
                gintYposStart = e.Y / gsngRatioP51
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox52 pairs with PictureBox84 and uses gsngRatioP52.
    ''' </summary>
    Private Sub PictureBox52_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox52.MouseDown
        With PictureBox52
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox84
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        ' Only the right button is left out here; every other button goes on to the mode
        ' selection.
        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic84toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic84toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic84toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP52
                ' With gsngRatioP52 = 0.75, a press at (30, 45) stores (40, 60).
                gintYposStart = e.Y / gsngRatioP52
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox53 pairs with PictureBox85 and scales by gsngRatioP53.
    ''' </summary>
    Private Sub PictureBox53_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox53.MouseDown
        With PictureBox53
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox85
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' Which DispPic routine runs depends only on the pressed box; the mode string depends
            ' only on the radio buttons.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic85toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic85toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic85toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP53
                ' With gsngRatioP53 = 1.0 the stored start equals the raw press position.
                gintYposStart = e.Y / gsngRatioP53
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' PictureBox54 pairs with PictureBox86 and uses gsngRatioP54.
    ''' </summary>
    Private Sub PictureBox54_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox54.MouseDown
        With PictureBox54
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        ' An empty PictureBox86 blocks every mode for this box, the trimming start included.
        With PictureBox86
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic86toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic86toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic86toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP54
                ' With gsngRatioP54 = 0.4, a press at (50, 10) stores (125, 25).
                gintYposStart = e.Y / gsngRatioP54
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

    ''' <summary>
    ''' This is the last slot: PictureBox55 pairs with PictureBox87 and scales by gsngRatioP55.
    ''' </summary>
    Private Sub PictureBox55_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox55.MouseDown
        With PictureBox55
            If .Image Is Nothing Then
                Exit Sub
            Else

            End If

        End With
        With PictureBox87
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then

        Else
            ' As in the other slots, RadioButton1 takes precedence, then RadioButton14, then
            ' RadioButton15.
            If RadioButton1.Checked = True Then ' MAT モード
                '３５イメージ変換
                DispPic87toPic9("ALL")
            ElseIf RadioButton14.Checked = True Then
                '右９０度回転
                DispPic87toPic9("R90")
            ElseIf RadioButton15.Checked = True Then
                '左９０度回転
                DispPic87toPic9("L90")
            Else
                'トリミング位置
                gintXposStart = e.X / gsngRatioP55
                ' With gsngRatioP55 = 0.2, a press at (40, 20) stores (200, 100), while the
                ' display pair keeps (40, 20).
                gintYposStart = e.Y / gsngRatioP55
                gintDspXposStart = e.X
                gintDspYposStart = e.Y
            End If
        End If

    End Sub

End Class
