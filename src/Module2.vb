''' <summary>
''' Draws the image of one source PictureBox on FrmMain into the shared large view PictureBox9, with
''' each public Sub bound to one fixed source box and following the same steps. A call first lays
''' out PictureBox9 from pstrRotate and the form size. It then takes one uniform scale, the smaller
''' of the width and height ratios between PictureBox9 and the source box, and draws the source
''' image through a scaled Graphics into a fresh bitmap anchored at the top-left. When
''' FrmMain.gstrLicense is "00", two lines of evaluation text are drawn over the picture; for "R90"
''' or "L90" the square bitmap is then turned in place, and PictureBox9 is made visible. All state
''' lives on FrmMain: each call that gets past its image check replaces PictureBox9's bitmap, bounds
''' and font, so the latest such call decides what is shown.
''' </summary>
Module Module2
    ''' <summary>
    ''' Shows PictureBox2's picture in PictureBox9 at one uniform scale. pstrRotate picks both
    ''' layout and turn. "ALL" gives a wide frame with no turn. "R90" and "L90" give a square frame
    ''' and then turn the finished bitmap a quarter turn clockwise or counter-clockwise. Any other
    ''' value leaves PictureBox9's bounds as they were and skips the turn, but the drawing still
    ''' runs at PictureBox9's current size.
    ''' </summary>
    Public Sub DispPic2toPic9(ByVal pstrRotate As String)
        ' gra carries the scale transform for both the picture and the overlay text, and it is
        ' disposed once drawing ends. The later RotateFlip works on the bitmap itself and needs no
        ' Graphics.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        ' pwZoom and phZoom are the ratios of PictureBox9 to the source box on each axis. pnscale
        ' ends up as the smaller of the two and is applied to both axes, so the source box keeps
        ' its proportions.
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' With no image in PictureBox2, the Sub returns before PictureBox9 is touched, so
        ' PictureBox9's bounds, bitmap and visibility stay as the last successful call left them.
        With FrmMain.PictureBox2
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり
        End With

        ' PictureBox9 is pinned at x 146, y 3 in both layouts. Example on a 1000 by 600 form:
        ' "ALL" gives 854 by 558 (width less 146, height less 42), while "R90" or "L90" gives 558
        ' by 558.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            ' Width is taken from FrmMain.Height rather than FrmMain.Width, which makes the frame
            ' square, so a quarter turn later leaves the bitmap's size unchanged.
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height
        ' The reference size is PictureBox2's control size, not the pixel size of its image, so
        ' the scale relates the two controls. It is read after the layout step, which does not
        ' move or resize PictureBox2.
        wRectOrg = FrmMain.PictureBox2.Width
        hRectOrg = FrmMain.PictureBox2.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Both ratios are Single divisions of Long sizes converted by CSng, so fractions survive.
        ' A zero source width yields positive infinity here rather than an exception.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' Keeping the smaller ratio makes the whole source box fit on both axes; on a tie the
        ' height ratio is kept, which is the same number. Example: 854 by 558 over a 160 by 120
        ' source gives 5.3375 and 4.65, so 4.65 is kept and the picture covers 744 by 558, leaving
        ' 110 pixels of back colour at the right.
        If pwZoom >= phZoom Then
            ' If the width ratio is infinite because the source width is zero, this branch runs
            ' and the finite height ratio wins. A zero source height instead makes phZoom
            ' infinite, the test fails and pwZoom stays.
            pnscale = phZoom
        End If


        With FrmMain.PictureBox9
            ' The bitmap made below has PictureBox9's own size, so StretchImage shows it one to
            ' one until PictureBox9 is resized. After that it is stretched to the new bounds until
            ' one of these Subs draws again.
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            ' PictureBox9 owns its display bitmap: the old one is disposed before the replacement
            ' is assigned, so no other code should hold on to PictureBox9.Image across calls.
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The blank bitmap takes the size the layout step just set; anything drawn beyond its
            ' edges by the scaled picture or the text is clipped.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                ' Clearing with the form's back colour fills whatever the scaled picture does not
                ' cover. Resetting leaves ScaleTransform below as the only transform in effect.
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            ' Every later coordinate and size drawn on gra is multiplied by pnscale, including the
            ' overlay text position and the glyph size.
            gra.ScaleTransform(pnscale, pnscale)
            ' The destination rectangle is PictureBox2's control size at the origin; through the
            ' transform it lands at 0,0 with size Width*pnscale by Height*pnscale in bitmap
            ' pixels. The picture is therefore anchored top-left, and any spare space lies to its
            ' right or below it.
            gra.DrawImage(FrmMain.PictureBox2.Image, 0, 0, FrmMain.PictureBox2.Width, FrmMain.PictureBox2.Height)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                ' The text is added only when FrmMain.gstrLicense equals "00" exactly. Refresh has
                ' already painted the bare picture, so the text goes onto the same bitmap
                ' afterwards. Only slots 1 and 2 of pstr are used.
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                ' A new 40-point font is created and stored on PictureBox9.Font. Because gra is
                ' still scaled, the glyphs are drawn pnscale times larger.
                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' Positions are in PictureBox2 units (x is half its width less 50; y is half its
                ' height less or plus 50), then multiplied by pnscale. Example: 160 by 120 at
                ' scale 4.65 gives x 30 and y 10 and 110, drawn at 139.5, 46.5 and 139.5, 511.5.
                ' Since / divides in floating point, an odd width such as 161 gives x 30.5 before
                ' CSng.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox2.Width / 2 - 50), CSng(FrmMain.PictureBox2.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox2.Width / 2 - 50), CSng(FrmMain.PictureBox2.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If

            '後始末(忘れずに)
            gra.Dispose()

            ' The turn is done in place on the bitmap PictureBox9 already holds. Re-assigning
            ' .Image afterwards hands the control the turned pixels, overlay text included, since
            ' that text was drawn first.
            Select Case (pstrRotate)
                Case "R90"
                    ' Rotate90FlipNone is one quarter turn clockwise. Example: a 558 square frame
                    ' with a 160 by 120 source uses scale 3.4875, so the picture covers 558 by
                    ' 418.5 with 139.5 blank rows below; after the turn the picture sits on the
                    ' right and the blank strip is on the left.
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    ' Rotate270FlipNone is three clockwise quarter turns, that is, one
                    ' counter-clockwise. With the same example the picture ends up on the left and
                    ' the 139.5-wide blank strip on the right.
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' Visibility is switched on last. If PictureBox9 was already visible, the Refresh and
            ' re-assignments above have already repainted it.
            .Visible = True
        End With
    End Sub


#Region "DispPic61..."
    '*****************************************************************
    '機能   ： DispPic61toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic61toPic9("ALL")
    'Exif情報は帰ってこない
    '解像度変更無し
    'DPEとしてPicture2以外(60以降)から Active Pictureを拡大・縮小してDispする
    '*****************************************************************
    Public Sub DispPic61toPic9(ByVal pstrRotate As String)
        ' Same path as DispPic2toPic9, with PictureBox61 as the source. Here the source control
        ' size is captured once inside the guard block and serves both for the ratios and as the
        ' DrawImage destination size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Size is read only after the image check passes; an empty PictureBox61 returns with
        ' PictureBox9 unchanged.
        With FrmMain.PictureBox61
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1200 by 800 form, "ALL" makes PictureBox9 1054 by 758 at 146, 3, and "R90" or "L90"
        ' makes it 758 by 758.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1054 by 758 over a 200 by 150 source gives 5.27 and about 5.0533, so the height
        ' ratio is used. The picture covers about 1010.7 by 758, leaving about 43.3 pixels of back
        ' colour at the right.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The smaller ratio keeps the whole source box inside the bitmap on both axes; the larger
        ' one would push one side past the bitmap edge, where it would be clipped.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If
        ' 同一の倍率のほうを使用する

        ' NOTE ----------------------------------------------------------------------
        ' 同一の倍率で拡大することに注意


        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap matches PictureBox9's new bounds, so with StretchImage it is shown one to
            ' one until PictureBox9 is resized.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' wRectOrg and hRectOrg give the unscaled destination size, so the image is first
            ' fitted to PictureBox61's control shape and the transform then enlarges that
            ' rectangle.
            gra.DrawImage(FrmMain.PictureBox61.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For a 200 by 150 source at about 5.0533, the unscaled points 50, 25 and 50, 125
                ' land near 252.7, 126.3 and 252.7, 631.7 in the bitmap.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox61.Width / 2 - 50), CSng(FrmMain.PictureBox61.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox61.Width / 2 - 50), CSng(FrmMain.PictureBox61.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after the optional text, so the text is part of the bitmap and turns
            ' with it in the next step.
            gra.Dispose()

            ' "R90" and "L90" reach this block with a square bitmap, so RotateFlip keeps its size.
            ' "ALL" matches no case here, so the wide bitmap is left unturned.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown only after drawing, text and turning are finished.
            .Visible = True
        End With
    End Sub
#End Region

#Region "DispPic6..."
    '*****************************************************************
    '機能   ： DispPic6toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic6toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic6toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox6's picture in PictureBox9. PictureBox6's control size is the reference
        ' both for the scale and for the drawn rectangle.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox6 ends the call at once; PictureBox9 keeps whatever the previous call
        ' drew.
        With FrmMain.PictureBox6
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 900 by 700 form, "ALL" gives 754 by 658 and the turning cases give 658 by 658.
        ' Other pstrRotate values keep PictureBox9's present bounds.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 754 by 658 over a 100 by 100 source gives 7.54 and 6.58, so 6.58 is used. The
        ' picture covers 658 by 658, with 96 pixels spare at the right.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' When the two ratios are equal, as with a square source in a square frame, the height
        ' ratio is taken and the picture fills the frame on both axes.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap is made on every call, so nothing from the previous source survives in
            ' PictureBox9.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            ' The enlargement is applied through the Graphics, not by resizing the source image,
            ' so the same pnscale also enlarges the text drawn later on gra.
            gra.ScaleTransform(pnscale, pnscale)

            ' The image is drawn into a PictureBox6-sized rectangle at the origin, which the
            ' transform turns into Width*pnscale by Height*pnscale pixels.
            gra.DrawImage(FrmMain.PictureBox6.Image, 0, 0, wRectOrg, hRectOrg)

            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' Example in a 658 square frame with a 140 by 100 source at scale 4.7: the
                ' unscaled points 20, 0 and 20, 100 become 94, 0 and 94, 470.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox6.Width / 2 - 50), CSng(FrmMain.PictureBox6.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox6.Width / 2 - 50), CSng(FrmMain.PictureBox6.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' Drawing is complete here; the Graphics is released before the bitmap is turned.
            gra.Dispose()

            ' With a 140 by 100 source in a 658 square frame, the picture covers 658 by 470 with
            ' 188 blank rows below. "R90" moves that strip to the left and "L90" to the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' Visibility is set at the end, after the final image is in place.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic7toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic7toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic7toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox7's picture in PictureBox9, using PictureBox7's control size for the
        ' scale and the drawn rectangle.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' No image in PictureBox7 means an immediate return; PictureBox9 is neither resized nor
        ' redrawn.
        With FrmMain.PictureBox7
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1024 by 768 form, "ALL" gives PictureBox9 878 by 726 and "R90"/"L90" give 726 by
        ' 726.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 878 by 726 over a 240 by 180 source gives about 3.6583 and 4.0333. The width
        ' ratio is smaller, so it is kept.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The comparison only overwrites pnscale when the height ratio is not larger, which leaves
        ' the smaller value in every case, ties included.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The fresh bitmap is sized from PictureBox9 after layout, so its size follows
            ' pstrRotate and the form size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' In the example above, the picture covers 878 by 658.5, leaving 67.5 rows of back
            ' colour below it.
            gra.DrawImage(FrmMain.PictureBox7.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For the 240 by 180 source at about 3.6583, the unscaled points 70, 40 and 70,
                ' 140 land near 256.1, 146.3 and 256.1, 512.2.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox7.Width / 2 - 50), CSng(FrmMain.PictureBox7.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox7.Width / 2 - 50), CSng(FrmMain.PictureBox7.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is disposed here, after the optional text, so the text is turned along
            ' with the picture.
            gra.Dispose()

            ' Example in a 726 square with a 320 by 240 source: the scale is 2.26875 and the
            ' picture covers 726 by 544.5. "R90" leaves the 181.5-wide blank strip on the left,
            ' "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible once the final bitmap is set.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic8toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic8toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic8toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox8's picture in PictureBox9. PictureBox8's control size is used for the
        ' ratios and as the unscaled draw size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The guard stops here when PictureBox8 has no image, leaving PictureBox9 as it was.
        With FrmMain.PictureBox8
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With


        ' On a 1280 by 720 form, "ALL" gives 1134 by 678 and the turning cases give 678 by 678.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1134 by 678 over a 300 by 200 source gives 3.78 and 3.39, so 3.39 is kept.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' Choosing the smaller ratio means the limiting axis fills the frame exactly, while the
        ' other axis leaves spare space.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            ' StretchImage has no visible effect while the bitmap and control sizes match, which
            ' holds right after this call.
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' With the example scale of 3.39, the picture covers 1017 by 678, so 117 pixels of
            ' back colour remain at the right.
            gra.DrawImage(FrmMain.PictureBox8.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For the 300 by 200 source at 3.39, the unscaled points 100, 50 and 100, 150
                ' become 339, 169.5 and 339, 508.5.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox8.Width / 2 - 50), CSng(FrmMain.PictureBox8.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox8.Width / 2 - 50), CSng(FrmMain.PictureBox8.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is no longer needed after this point; the turn below works on the
            ' bitmap directly.
            gra.Dispose()

            ' A 200 by 300 source in a 678 square uses scale 2.26 and covers 452 by 678, leaving
            ' 226 blank columns on the right. "R90" moves that strip to the bottom and "L90" to
            ' the top.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 becomes visible only once the turned or unturned bitmap is final.
            .Visible = True
        End With
    End Sub
#End Region

#Region "DispPic59..."
    '*****************************************************************
    '機能   ： DispPic59toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic59toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic59toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox59's picture in PictureBox9, with PictureBox59's control size as the
        ' reference size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Return early when PictureBox59 is empty; nothing in PictureBox9 changes.
        With FrmMain.PictureBox59
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On an 800 by 600 form, "ALL" gives 654 by 558 and "R90"/"L90" give 558 by 558.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 654 by 558 over a 120 by 90 source gives 5.45 and 6.2, so 5.45 is used and the
        ' picture covers 654 by 490.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The comparison leaves the smaller ratio in pnscale, so the source box always fits on
        ' both axes.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            ' The previous display bitmap is disposed here because PictureBox9 owns it; a fresh
            ' one follows on the next line.
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox59's control size; the transform set just
            ' above enlarges it from the top-left corner.
            gra.DrawImage(FrmMain.PictureBox59.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' Text positions depend only on the source box size, never on PictureBox9. A 400
                ' by 300 source gives 150, 100 and 150, 200 before scaling, which become 279, 186
                ' and 279, 372 at scale 1.86.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox59.Width / 2 - 50), CSng(FrmMain.PictureBox59.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox59.Width / 2 - 50), CSng(FrmMain.PictureBox59.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after all drawing on the bitmap, including the optional text.
            gra.Dispose()

            ' A 160 by 120 source in a 558 square covers 558 by 418.5. After "R90" the 139.5-wide
            ' blank strip is on the left; after "L90" it is on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' The view is shown at the end of the call.
            .Visible = True
        End With
    End Sub
#End Region

#Region "DispPic60..."
    '*****************************************************************
    '機能   ： DispPic60toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic60toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic60toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox60's picture in PictureBox9; the scale comes from PictureBox60's control
        ' size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' When PictureBox60 has no image, the call ends here and PictureBox9 keeps its last state.
        With FrmMain.PictureBox60
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' Layout for a 1000 by 600 form: "ALL" gives 854 by 558, and "R90"/"L90" give 558 by 558.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' The scale can also shrink. Example: 854 by 558 over a 1000 by 800 source gives 0.854 and
        ' 0.6975, so 0.6975 is used and the picture covers 697.5 by 558.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' Ratios below 1 follow the same rule: the smaller one is kept, so a large source box is
        ' reduced until both axes fit.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated at PictureBox9's size on each call, so a shrunken picture
            ' leaves back colour around it instead of old pixels.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox60's control size is the unscaled destination; with the transform it
            ' becomes the final pixel extent.
            gra.DrawImage(FrmMain.PictureBox60.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For the 1000 by 800 source at 0.6975, the unscaled points 450, 350 and 450, 450
                ' land near 313.9, 244.1 and 313.9, 313.9. The text is shrunk by the same factor.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox60.Width / 2 - 50), CSng(FrmMain.PictureBox60.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox60.Width / 2 - 50), CSng(FrmMain.PictureBox60.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' Drawing on the bitmap ends here.
            gra.Dispose()

            ' A 1000 by 800 source in a 558 square uses 0.558 and covers 558 by 446.4. "R90" puts
            ' the 111.6-wide blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible after the final bitmap is set.
            .Visible = True
        End With
    End Sub
#End Region


#Region "DispPic62..."
    '*****************************************************************
    '機能   ： DispPic62toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic62toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic62toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox62's picture in PictureBox9, scaling from PictureBox62's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox62 ends the call before any layout change.
        With FrmMain.PictureBox62
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With


        ' On a 1200 by 800 form, "ALL" gives 1054 by 758 and the turning cases give 758 by 758.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' A small source is enlarged a lot. Example: 1054 by 758 over 64 by 48 gives 16.46875 and
        ' about 15.7917, so the latter is used and the picture covers about 1010.7 by 758.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' On a tie the height ratio is written, which equals the width ratio, so the outcome does
        ' not depend on the branch.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap at PictureBox9's size replaces the one disposed just above.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The rectangle drawn is PictureBox62's control size before scaling; the transform
            ' maps it to its final pixel size.
            gra.DrawImage(FrmMain.PictureBox62.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' A portrait 120 by 160 source in a 758 square at 4.7375 puts the unscaled points
                ' 10, 30 and 10, 130 near 47.4, 142.1 and 47.4, 615.9.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox62.Width / 2 - 50), CSng(FrmMain.PictureBox62.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox62.Width / 2 - 50), CSng(FrmMain.PictureBox62.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released before turning; the text is already in the bitmap.
            gra.Dispose()

            ' With that 120 by 160 source, the picture covers 568.5 by 758 and leaves 189.5 blank
            ' columns on the right. "R90" moves them to the bottom and "L90" to the top.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown once everything is drawn.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic63toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic63toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic63toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox63's picture in PictureBox9, with PictureBox63's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here when PictureBox63 holds no image.
        With FrmMain.PictureBox63
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' Form-based layout as in the other Subs; only "ALL", "R90" and "L90" change PictureBox9's
        ' bounds.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example of a tie: a 558 square frame over a 558 by 558 source gives 1 on both axes, so
        ' the height ratio 1 is used and the picture is drawn at its control size.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' If PictureBox63 were zero wide, pwZoom would be positive infinity, this test would pass
        ' and the finite height ratio would be used.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated on every call at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' At scale 1 the destination rectangle equals PictureBox63's control size, and in the
            ' tie example it fills the whole bitmap.
            gra.DrawImage(FrmMain.PictureBox63.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For the 558 by 558 source at scale 1, x is 229 and the lines start at y 229 and
                ' 329 with no enlargement.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox63.Width / 2 - 50), CSng(FrmMain.PictureBox63.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox63.Width / 2 - 50), CSng(FrmMain.PictureBox63.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The drawing object is released here; the overlay is already part of the bitmap.
            gra.Dispose()

            ' When the picture fills the whole square, as in the tie example, turning leaves no
            ' blank strip; only the picture and text change orientation.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible at the end.
            .Visible = True
        End With

    End Sub

    '*****************************************************************
    '機能   ： DispPic64toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic64toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic64toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox64's picture in PictureBox9, using PictureBox64's control size for scale
        ' and destination.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Nothing changes in PictureBox9 when PictureBox64 has no image.
        With FrmMain.PictureBox64
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 900 by 700 form, "ALL" gives 754 by 658 and the turning cases give a 658 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 754 by 658 over 160 by 120 gives 4.7125 and about 5.4833, so 4.7125 is used and
        ' the picture covers 754 by 565.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' This comparison is what makes pnscale the smaller ratio, since pnscale starts as the
        ' width ratio.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap sized to PictureBox9 is created after the old one is disposed.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The destination is PictureBox64's control size, enlarged by the transform from the
            ' origin.
            gra.DrawImage(FrmMain.PictureBox64.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 160 by 120 at 4.7125, the unscaled points 30, 10 and 30, 110 land near
                ' 141.4, 47.1 and 141.4, 518.4.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox64.Width / 2 - 50), CSng(FrmMain.PictureBox64.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox64.Width / 2 - 50), CSng(FrmMain.PictureBox64.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is disposed after all drawing is done.
            gra.Dispose()

            ' In a 658 square the same source uses 4.1125 and covers 658 by 493.5. "R90" leaves
            ' the 164.5-wide blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' Shown only after the bitmap is final.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic65toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic65toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic65toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox65's picture in PictureBox9, using PictureBox65's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox65 ends the call; PictureBox9 keeps its old bounds and bitmap.
        With FrmMain.PictureBox65
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 1024 by 768 form, "ALL" gives 878 by 726 and the turning cases give 726 by 726.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 878 by 726 over a 200 by 150 source gives 4.39 and 4.84, so 4.39 is kept and
        ' the picture covers 878 by 658.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' After this test pnscale holds the smaller of the two ratios.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated with PictureBox9's size so the drawing starts from a clean
            ' surface.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The destination rectangle is PictureBox65's control size; the transform enlarges it
            ' from the top-left.
            gra.DrawImage(FrmMain.PictureBox65.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 200 by 150 at 4.39, the unscaled points 50, 25 and 50, 125 land at 219.5,
                ' 109.75 and 219.5, 548.75.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox65.Width / 2 - 50), CSng(FrmMain.PictureBox65.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox65.Width / 2 - 50), CSng(FrmMain.PictureBox65.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' Drawing ends; gra is released before the turn.
            gra.Dispose()

            ' In a 726 square the same source uses 3.63 and covers 726 by 544.5. "R90" puts the
            ' 181.5-wide blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub
#End Region


#Region "DispPic66..."
    '*****************************************************************
    '機能   ： DispPic66toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic66toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic66toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox66's picture in PictureBox9, with PictureBox66's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Without an image in PictureBox66 the Sub returns at once.
        With FrmMain.PictureBox66
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1280 by 720 form, "ALL" gives 1134 by 678 and the turning cases give a 678 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1134 by 678 over 400 by 300 gives 2.835 and 2.26, so 2.26 is used and the
        ' picture covers 904 by 678.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The test keeps whichever ratio is smaller, so the picture never overflows the frame.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap sized to PictureBox9 replaces the disposed one.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox66's control size is drawn at the origin and enlarged by pnscale through
            ' the transform.
            gra.DrawImage(FrmMain.PictureBox66.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 400 by 300 at 2.26, the unscaled points 150, 100 and 150, 200 become 339,
                ' 226 and 339, 452.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox66.Width / 2 - 50), CSng(FrmMain.PictureBox66.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox66.Width / 2 - 50), CSng(FrmMain.PictureBox66.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is no longer needed; the bitmap now holds the picture and any text.
            gra.Dispose()

            ' In a 678 square, a 400 by 300 source uses 1.695 and covers 678 by 508.5. "R90" puts
            ' the 169.5-wide blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic67toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic67toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic67toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox67's picture in PictureBox9, scaling from PictureBox67's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here if PictureBox67 is empty.
        With FrmMain.PictureBox67
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1000 by 600 form, "ALL" gives 854 by 558 and "R90"/"L90" give 558 by 558.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 854 by 558 over 200 by 150 gives 4.27 and 3.72, so 3.72 is used and the picture
        ' covers 744 by 558.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' Here the height ratio wins, so the picture fills the height and leaves 110 pixels spare
        ' at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The fresh bitmap has PictureBox9's current size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox67's control size.
            gra.DrawImage(FrmMain.PictureBox67.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 200 by 150 at 3.72, the unscaled points 50, 25 and 50, 125 become 186, 93
                ' and 186, 465.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox67.Width / 2 - 50), CSng(FrmMain.PictureBox67.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox67.Width / 2 - 50), CSng(FrmMain.PictureBox67.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released after the last drawing step.
            gra.Dispose()

            ' In a 558 square the same source uses 2.79 and covers 558 by 418.5. "R90" leaves the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible once the bitmap is final.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic68toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic68toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic68toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox68's picture in PictureBox9, with PictureBox68's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' PictureBox9 stays as it was when PictureBox68 has no image.
        With FrmMain.PictureBox68
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1200 by 800 form, "ALL" gives 1054 by 758 and the turning cases give a 758 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1054 by 758 over 320 by 240 gives 3.29375 and about 3.1583, so the height ratio
        ' is used and the picture covers about 1010.7 by 758.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' pnscale starts as the width ratio and is replaced only when the height ratio is not
        ' larger.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is rebuilt at PictureBox9's size for this call.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox68's control size is the unscaled rectangle drawn at the origin.
            gra.DrawImage(FrmMain.PictureBox68.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 320 by 240 at about 3.1583, the unscaled points 110, 70 and 110, 170 land
                ' near 347.4, 221.1 and 347.4, 536.9.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox68.Width / 2 - 50), CSng(FrmMain.PictureBox68.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox68.Width / 2 - 50), CSng(FrmMain.PictureBox68.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' Drawing is finished; gra is released.
            gra.Dispose()

            ' In a 758 square the same source uses 2.36875 and covers 758 by 568.5. "R90" puts the
            ' 189.5-wide blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown last.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic69toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic69toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic69toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox69's picture in PictureBox9, with PictureBox69's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' When PictureBox69 has no image, nothing is changed.
        With FrmMain.PictureBox69
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On an 800 by 600 form, "ALL" gives 654 by 558 and the turning cases give a 558 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example with a portrait source: 654 by 558 over 150 by 200 gives 4.36 and 2.79, so 2.79
        ' is used and the picture covers 418.5 by 558.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' For a portrait source in a wide frame the height ratio is the smaller one, which leaves
        ' 235.5 columns of back colour at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The display bitmap is created at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox69's control size.
            gra.DrawImage(FrmMain.PictureBox69.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 150 by 200 at 2.79, the unscaled points 25, 50 and 25, 150 become 69.75,
                ' 139.5 and 69.75, 418.5.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox69.Width / 2 - 50), CSng(FrmMain.PictureBox69.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox69.Width / 2 - 50), CSng(FrmMain.PictureBox69.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The drawing object is released after the optional text.
            gra.Dispose()

            ' In a 558 square the same source also uses 2.79 and covers 418.5 by 558, leaving
            ' 139.5 blank columns on the right. "R90" moves them to the bottom and "L90" to the
            ' top.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible when the bitmap is complete.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic70toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic70toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic70toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox70's picture in PictureBox9, using PictureBox70's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox70 ends the call.
        With FrmMain.PictureBox70
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 900 by 700 form, "ALL" gives 754 by 658 and the turning cases give 658 by 658.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 754 by 658 over 240 by 180 gives about 3.1417 and 3.6556, so the width ratio is
        ' kept and the picture covers 754 by 565.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The test replaces pnscale only when the height ratio is the smaller or equal one; here
        ' it is not.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is sized from PictureBox9 after layout.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox70's control size is drawn at the origin and scaled by the transform.
            gra.DrawImage(FrmMain.PictureBox70.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 240 by 180 at about 3.1417, the unscaled points 70, 40 and 70, 140 land near
                ' 219.9, 125.7 and 219.9, 439.8.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox70.Width / 2 - 50), CSng(FrmMain.PictureBox70.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox70.Width / 2 - 50), CSng(FrmMain.PictureBox70.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is disposed before the bitmap is turned.
            gra.Dispose()

            ' In a 658 square the same source uses about 2.7417 and covers 658 by 493.5. "R90"
            ' puts the blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end of the call.
            .Visible = True
        End With
    End Sub


    '*****************************************************************
    '機能   ： DispPic71toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic71toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic71toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox71's picture in PictureBox9, using PictureBox71's control size for scale
        ' and destination.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Return without change when PictureBox71 has no image.
        With FrmMain.PictureBox71
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1024 by 768 form, "ALL" gives 878 by 726 and the turning cases give a 726 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 878 by 726 over a 100 by 100 source gives 8.78 and 7.26, so 7.26 is used and
        ' the picture covers 726 by 726.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' A square source in a wide frame is limited by height, leaving 152 columns spare at the
        ' right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new PictureBox9-sized bitmap replaces the disposed one.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox71's control size.
            gra.DrawImage(FrmMain.PictureBox71.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' CSng converts the Double results of the / divisions to Single. The transform
                ' then multiplies these points by pnscale.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox71.Width / 2 - 50), CSng(FrmMain.PictureBox71.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox71.Width / 2 - 50), CSng(FrmMain.PictureBox71.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' Drawing is done; gra is released.
            gra.Dispose()

            ' In a 726 square, the 100 by 100 source gives 7.26 on both axes and fills the bitmap,
            ' so turning leaves no blank strip.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible once the bitmap is final.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic72toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic72toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic72toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox72's picture in PictureBox9, with PictureBox72's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' PictureBox9 is left untouched when PictureBox72 is empty.
        With FrmMain.PictureBox72
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1280 by 720 form, "ALL" gives 1134 by 678 and the turning cases give 678 by 678.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1134 by 678 over 640 by 480 gives 1.771875 and 1.4125, so 1.4125 is used and
        ' the picture covers 904 by 678.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' pnscale ends as the smaller ratio so both axes fit.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated at PictureBox9's current size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox72's control size is the unscaled destination.
            gra.DrawImage(FrmMain.PictureBox72.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 640 by 480 at 1.4125, the unscaled points 270, 190 and 270, 290 land near
                ' 381.4, 268.4 and 381.4, 409.6.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox72.Width / 2 - 50), CSng(FrmMain.PictureBox72.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox72.Width / 2 - 50), CSng(FrmMain.PictureBox72.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released after drawing.
            gra.Dispose()

            ' In a 678 square the same source uses 1.059375 and covers 678 by 508.5. "R90" puts
            ' the blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic73toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic73toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic73toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox73's picture in PictureBox9, scaling from PictureBox73's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here when PictureBox73 is empty.
        With FrmMain.PictureBox73
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1000 by 600 form, "ALL" gives 854 by 558 and the turning cases give a 558 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' A large source is reduced. Example: 854 by 558 over 1200 by 900 gives about 0.7117 and
        ' 0.62, so 0.62 is used and the picture covers 744 by 558.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The smaller ratio is kept whether the scale enlarges or reduces.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap at PictureBox9's size is created.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox73's control size is drawn at the origin, scaled down by the transform.
            gra.DrawImage(FrmMain.PictureBox73.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 1200 by 900 at 0.62, the unscaled points 550, 400 and 550, 500 become 341,
                ' 248 and 341, 310, and the text shrinks by the same factor.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox73.Width / 2 - 50), CSng(FrmMain.PictureBox73.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox73.Width / 2 - 50), CSng(FrmMain.PictureBox73.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released once drawing ends.
            gra.Dispose()

            ' In a 558 square the same source uses 0.465 and covers 558 by 418.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic74toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic74toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic74toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox74's picture in PictureBox9, with PictureBox74's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' When PictureBox74 has no image, PictureBox9 is not changed.
        With FrmMain.PictureBox74
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1200 by 800 form, "ALL" gives 1054 by 758 and the turning cases give 758 by 758.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1054 by 758 over a 160 by 160 source gives 6.5875 and 4.7375, so 4.7375 is used
        ' and the picture covers 758 by 758.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The height ratio wins here, leaving 296 columns spare at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The fresh bitmap matches PictureBox9's bounds.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox74's control size.
            gra.DrawImage(FrmMain.PictureBox74.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 160 by 160 at 4.7375, the unscaled points 30, 30 and 30, 130 land near
                ' 142.1, 142.1 and 142.1, 615.9.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox74.Width / 2 - 50), CSng(FrmMain.PictureBox74.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox74.Width / 2 - 50), CSng(FrmMain.PictureBox74.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is disposed after drawing.
            gra.Dispose()

            ' In a 758 square the 160 by 160 source gives 4.7375 on both axes and fills the
            ' bitmap, so the turn only changes orientation.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown when the bitmap is final.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic75toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic75toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic75toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox75's picture in PictureBox9, using PictureBox75's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox75 ends the call without changes.
        With FrmMain.PictureBox75
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 900 by 700 form, "ALL" gives 754 by 658 and the turning cases give a 658 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 754 by 658 over 180 by 240 gives about 4.1889 and 2.7417, so 2.7417 is used and
        ' the picture covers 493.5 by 658.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' A portrait source is limited by height, leaving 260.5 columns spare at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap at PictureBox9's size replaces the old one.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox75's control size is the unscaled rectangle.
            gra.DrawImage(FrmMain.PictureBox75.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 180 by 240 at about 2.7417, the unscaled points 40, 70 and 40, 170 land near
                ' 109.7, 191.9 and 109.7, 466.1.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox75.Width / 2 - 50), CSng(FrmMain.PictureBox75.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox75.Width / 2 - 50), CSng(FrmMain.PictureBox75.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released before the turn.
            gra.Dispose()

            ' In a 658 square the same source covers 493.5 by 658 with 164.5 blank columns on the
            ' right. "R90" moves them to the bottom and "L90" to the top.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic76toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic76toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic76toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox76's picture in PictureBox9, with PictureBox76's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call returns here if PictureBox76 has no image.
        With FrmMain.PictureBox76
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1024 by 768 form, "ALL" gives 878 by 726 and the turning cases give 726 by 726.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 878 by 726 over 300 by 200 gives about 2.9267 and 3.63, so the width ratio is
        ' kept and the picture covers 878 by about 585.3.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' pnscale keeps the width ratio here because the height ratio is larger.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap is sized to PictureBox9.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox76's control size.
            gra.DrawImage(FrmMain.PictureBox76.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 300 by 200 at about 2.9267, the unscaled points 100, 50 and 100, 150 land
                ' near 292.7, 146.3 and 292.7, 439.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox76.Width / 2 - 50), CSng(FrmMain.PictureBox76.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox76.Width / 2 - 50), CSng(FrmMain.PictureBox76.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after drawing.
            gra.Dispose()

            ' In a 726 square the same source uses 2.42 and covers 726 by 484, leaving 242 blank
            ' rows below. "R90" moves them to the left and "L90" to the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic77toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic77toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic77toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox77's picture in PictureBox9, scaling from PictureBox77's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Nothing is changed when PictureBox77 is empty.
        With FrmMain.PictureBox77
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1280 by 720 form, "ALL" gives 1134 by 678 and the turning cases give a 678 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1134 by 678 over 160 by 120 gives 7.0875 and 5.65, so 5.65 is used and the
        ' picture covers 904 by 678.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The smaller ratio is kept so the source fits on both axes.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox77's control size is drawn at the origin and scaled.
            gra.DrawImage(FrmMain.PictureBox77.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 160 by 120 at 5.65, the unscaled points 30, 10 and 30, 110 become 169.5,
                ' 56.5 and 169.5, 621.5.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox77.Width / 2 - 50), CSng(FrmMain.PictureBox77.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox77.Width / 2 - 50), CSng(FrmMain.PictureBox77.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The drawing object is released here.
            gra.Dispose()

            ' In a 678 square the same source uses 4.2375 and covers 678 by 508.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic78toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic78toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic78toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox78's picture in PictureBox9, using PictureBox78's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here for an empty PictureBox78.
        With FrmMain.PictureBox78
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On an 800 by 600 form, "ALL" gives 654 by 558 and the turning cases give a 558 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 654 by 558 over 200 by 150 gives 3.27 and 3.72, so 3.27 is kept and the picture
        ' covers 654 by 490.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The width ratio is the smaller here, so the test leaves pnscale unchanged.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap at PictureBox9's size is created.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox78's control size.
            gra.DrawImage(FrmMain.PictureBox78.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 200 by 150 at 3.27, the unscaled points 50, 25 and 50, 125 become 163.5,
                ' 81.75 and 163.5, 408.75.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox78.Width / 2 - 50), CSng(FrmMain.PictureBox78.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox78.Width / 2 - 50), CSng(FrmMain.PictureBox78.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after drawing.
            gra.Dispose()

            ' In a 558 square the same source uses 2.79 and covers 558 by 418.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic79toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic79toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic79toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox79's picture in PictureBox9, with PictureBox79's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' PictureBox9 is unchanged when PictureBox79 has no image.
        With FrmMain.PictureBox79
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1000 by 600 form, "ALL" gives 854 by 558 and the turning cases give 558 by 558.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 854 by 558 over 240 by 180 gives about 3.5583 and 3.1, so 3.1 is used and the
        ' picture covers 744 by 558.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' A zero source height would make phZoom infinite, this test would fail and the width
        ' ratio would be kept.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is rebuilt at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox79's control size is the unscaled rectangle at the origin.
            gra.DrawImage(FrmMain.PictureBox79.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 240 by 180 at 3.1, the unscaled points 70, 40 and 70, 140 become 217, 124
                ' and 217, 434.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox79.Width / 2 - 50), CSng(FrmMain.PictureBox79.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox79.Width / 2 - 50), CSng(FrmMain.PictureBox79.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released before the turn.
            gra.Dispose()

            ' In a 558 square the same source uses 2.325 and covers 558 by 418.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible at the end.
            .Visible = True
        End With
    End Sub
#End Region

#Region "DispPic80..."
    '*****************************************************************
    '機能   ： DispPic80toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic80toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic80toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox80's picture in PictureBox9, with PictureBox80's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here when PictureBox80 has no image.
        With FrmMain.PictureBox80
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1200 by 800 form, "ALL" gives 1054 by 758 and the turning cases give 758 by 758.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1054 by 758 over 400 by 300 gives 2.635 and about 2.5267, so the latter is used
        ' and the picture covers about 1010.7 by 758.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The height ratio is smaller here, so it replaces the initial width ratio.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap at PictureBox9's size is made.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox80's control size.
            gra.DrawImage(FrmMain.PictureBox80.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 400 by 300 at about 2.5267, the unscaled points 150, 100 and 150, 200 land
                ' near 379, 252.7 and 379, 505.3.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox80.Width / 2 - 50), CSng(FrmMain.PictureBox80.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox80.Width / 2 - 50), CSng(FrmMain.PictureBox80.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is disposed after drawing.
            gra.Dispose()

            ' In a 758 square the same source uses 1.895 and covers 758 by 568.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image

                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic81toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic81toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic81toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox81's picture in PictureBox9, using PictureBox81's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox81 ends the call with PictureBox9 untouched.
        With FrmMain.PictureBox81
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 900 by 700 form, "ALL" gives 754 by 658 and the turning cases give a 658 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 754 by 658 over 320 by 240 gives 2.35625 and about 2.7417, so 2.35625 is kept
        ' and the picture covers 754 by 565.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The width ratio is smaller here, so pnscale keeps it.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is sized to PictureBox9 after layout.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox81's control size is drawn at the origin and scaled.
            gra.DrawImage(FrmMain.PictureBox81.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 320 by 240 at 2.35625, the unscaled points 110, 70 and 110, 170 land near
                ' 259.2, 164.9 and 259.2, 400.6.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox81.Width / 2 - 50), CSng(FrmMain.PictureBox81.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox81.Width / 2 - 50), CSng(FrmMain.PictureBox81.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released after the last draw.
            gra.Dispose()

            ' In a 658 square the same source uses 2.05625 and covers 658 by 493.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic82toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic82toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic82toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox82's picture in PictureBox9, with PictureBox82's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Return early when PictureBox82 has no image.
        With FrmMain.PictureBox82
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With

        ' On a 1024 by 768 form, "ALL" gives 878 by 726 and the turning cases give a 726 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 878 by 726 over 120 by 160 gives about 7.3167 and 4.5375, so 4.5375 is used and
        ' the picture covers 544.5 by 726.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' A portrait source is limited by height, leaving 333.5 columns spare at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap matching PictureBox9 is created.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox82's control size.
            gra.DrawImage(FrmMain.PictureBox82.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 120 by 160 at 4.5375, the unscaled points 10, 30 and 10, 130 land near 45.4,
                ' 136.1 and 45.4, 589.9.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox82.Width / 2 - 50), CSng(FrmMain.PictureBox82.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox82.Width / 2 - 50), CSng(FrmMain.PictureBox82.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after drawing.
            gra.Dispose()

            ' In a 726 square the same source also uses 4.5375 and covers 544.5 by 726, leaving
            ' 181.5 blank columns on the right. "R90" moves them to the bottom and "L90" to the
            ' top.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic83toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic83toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic83toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox83's picture in PictureBox9, scaling from PictureBox83's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here when PictureBox83 is empty.
        With FrmMain.PictureBox83
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 1280 by 720 form, "ALL" gives 1134 by 678 and the turning cases give 678 by 678.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1134 by 678 over 200 by 150 gives 5.67 and 4.52, so 4.52 is used and the
        ' picture covers 904 by 678.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The test leaves the smaller ratio in pnscale.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox83's control size is the unscaled destination.
            gra.DrawImage(FrmMain.PictureBox83.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 200 by 150 at 4.52, the unscaled points 50, 25 and 50, 125 become 226, 113
                ' and 226, 565.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox83.Width / 2 - 50), CSng(FrmMain.PictureBox83.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox83.Width / 2 - 50), CSng(FrmMain.PictureBox83.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released before the turn.
            gra.Dispose()

            ' In a 678 square the same source uses 3.39 and covers 678 by 508.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic84toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic84toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic84toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox84's picture in PictureBox9, with PictureBox84's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' PictureBox9 is unchanged when PictureBox84 holds no image.
        With FrmMain.PictureBox84
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On an 800 by 600 form, "ALL" gives 654 by 558 and the turning cases give a 558 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 654 by 558 over 160 by 120 gives 4.0875 and 4.65, so 4.0875 is kept and the
        ' picture covers 654 by 490.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The width ratio is smaller here, so pnscale is not replaced.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap at PictureBox9's size is created.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox84's control size.
            gra.DrawImage(FrmMain.PictureBox84.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 160 by 120 at 4.0875, the unscaled points 30, 10 and 30, 110 land near
                ' 122.6, 40.9 and 122.6, 449.6.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox84.Width / 2 - 50), CSng(FrmMain.PictureBox84.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox84.Width / 2 - 50), CSng(FrmMain.PictureBox84.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after drawing.
            gra.Dispose()

            ' In a 558 square the same source uses 3.4875 and covers 558 by 418.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic85toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic85toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic85toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox85's picture in PictureBox9, using PictureBox85's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox85 ends the call.
        With FrmMain.PictureBox85
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 1000 by 600 form, "ALL" gives 854 by 558 and the turning cases give 558 by 558.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 854 by 558 over 300 by 200 gives about 2.8467 and 2.79, so 2.79 is used and the
        ' picture covers 837 by 558.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The two ratios are close here; the smaller height ratio still wins, leaving 17 pixels
        ' spare at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is rebuilt at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox85's control size is drawn at the origin and scaled.
            gra.DrawImage(FrmMain.PictureBox85.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 300 by 200 at 2.79, the unscaled points 100, 50 and 100, 150 become 279,
                ' 139.5 and 279, 418.5.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox85.Width / 2 - 50), CSng(FrmMain.PictureBox85.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox85.Width / 2 - 50), CSng(FrmMain.PictureBox85.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released after drawing.
            gra.Dispose()

            ' In a 558 square the same source uses 1.86 and covers 558 by 372, leaving 186 blank
            ' rows below. "R90" moves them to the left and "L90" to the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic86toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic86toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic86toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox86's picture in PictureBox9, with PictureBox86's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call returns here if PictureBox86 has no image.
        With FrmMain.PictureBox86
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 1200 by 800 form, "ALL" gives 1054 by 758 and the turning cases give a 758 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1054 by 758 over 240 by 180 gives about 4.3917 and 4.2111, so the height ratio
        ' is used and the picture covers about 1010.7 by 758.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The height ratio is smaller here, so it replaces pnscale.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap at PictureBox9's size is made.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox86's control size.
            gra.DrawImage(FrmMain.PictureBox86.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 240 by 180 at about 4.2111, the unscaled points 70, 40 and 70, 140 land near
                ' 294.8, 168.4 and 294.8, 589.6.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox86.Width / 2 - 50), CSng(FrmMain.PictureBox86.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox86.Width / 2 - 50), CSng(FrmMain.PictureBox86.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is disposed after drawing.
            gra.Dispose()

            ' In a 758 square the same source uses about 3.1583 and covers 758 by 568.5. "R90"
            ' puts the blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic87toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic87toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic87toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox87's picture in PictureBox9, scaling from PictureBox87's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' Nothing changes when PictureBox87 is empty.
        With FrmMain.PictureBox87
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 900 by 700 form, "ALL" gives 754 by 658 and the turning cases give 658 by 658.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 754 by 658 over 400 by 300 gives 1.885 and about 2.1933, so 1.885 is kept and
        ' the picture covers 754 by 565.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The width ratio is smaller here, so the test leaves it in place.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A new bitmap matching PictureBox9 is created.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox87's control size is the unscaled rectangle.
            gra.DrawImage(FrmMain.PictureBox87.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 400 by 300 at 1.885, the unscaled points 150, 100 and 150, 200 become
                ' 282.75, 188.5 and 282.75, 377.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox87.Width / 2 - 50), CSng(FrmMain.PictureBox87.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox87.Width / 2 - 50), CSng(FrmMain.PictureBox87.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released before the turn.
            gra.Dispose()

            ' In a 658 square the same source uses 1.645 and covers 658 by 493.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic88toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic88toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic88toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox88's picture in PictureBox9, with PictureBox88's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' PictureBox9 is left as it was when PictureBox88 has no image.
        With FrmMain.PictureBox88
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 1024 by 768 form, "ALL" gives 878 by 726 and the turning cases give a 726 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 878 by 726 over 160 by 120 gives 5.4875 and 6.05, so 5.4875 is kept and the
        ' picture covers 878 by 658.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The width ratio is smaller here, so pnscale stays as set.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is rebuilt at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox88's control size.
            gra.DrawImage(FrmMain.PictureBox88.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 160 by 120 at 5.4875, the unscaled points 30, 10 and 30, 110 land near
                ' 164.6, 54.9 and 164.6, 603.6.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox88.Width / 2 - 50), CSng(FrmMain.PictureBox88.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox88.Width / 2 - 50), CSng(FrmMain.PictureBox88.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is released after drawing.
            gra.Dispose()

            ' In a 726 square the same source uses 4.5375 and covers 726 by 544.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic89toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic89toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic89toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox89's picture in PictureBox9, using PictureBox89's control size.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' An empty PictureBox89 ends the call before any change.
        With FrmMain.PictureBox89
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On a 1280 by 720 form, "ALL" gives 1134 by 678 and the turning cases give 678 by 678.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 1134 by 678 over 120 by 160 gives 9.45 and 4.2375, so 4.2375 is used and the
        ' picture covers 508.5 by 678.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The portrait source is limited by height, leaving 625.5 columns spare at the right.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' A fresh bitmap sized to PictureBox9 is created.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' PictureBox89's control size is drawn at the origin and scaled.
            gra.DrawImage(FrmMain.PictureBox89.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' For 120 by 160 at 4.2375, the unscaled points 10, 30 and 10, 130 land near 42.4,
                ' 127.1 and 42.4, 550.9.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox89.Width / 2 - 50), CSng(FrmMain.PictureBox89.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox89.Width / 2 - 50), CSng(FrmMain.PictureBox89.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' The Graphics is released after drawing.
            gra.Dispose()

            ' In a 678 square the same source covers 508.5 by 678, leaving 169.5 blank columns on
            ' the right. "R90" moves them to the bottom and "L90" to the top.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is made visible last.
            .Visible = True
        End With
    End Sub

    '*****************************************************************
    '機能   ： DispPic90toPic9
    '引き数 ： pstrRotate = 回転情報
    '         usage Call DispPic90toPic9("ALL")
    '*****************************************************************
    Public Sub DispPic90toPic9(ByVal pstrRotate As String)
        ' Shows PictureBox90's picture in PictureBox9, with PictureBox90's control size as the
        ' reference.
        Dim gra As Graphics
        ' ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄを宣言
        Dim wRect As Long
        Dim hRect As Long
        Dim wRectOrg As Long
        Dim hRectOrg As Long
        ' 矩形情報取得域

        Dim pwZoom As Single
        Dim phZoom As Single
        Dim pnscale As Single
        ' 倍率
        Dim pstr(10) As String

        ' The call ends here when PictureBox90 has no image.
        With FrmMain.PictureBox90
            If .Image Is Nothing Then Exit Sub ' 画像が無い場合は終わり

            wRectOrg = .Width
            hRectOrg = .Height
        End With
        ' On an 800 by 600 form, "ALL" gives 654 by 558 and the turning cases give a 558 square.
        Select Case (pstrRotate)
            Case "ALL"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Width - 146
                End With
            Case "R90", "L90"
                With FrmMain.PictureBox9
                    .Left = 146
                    .Top = 3
                    .Height = FrmMain.Height - 42
                    .Width = FrmMain.Height - 42
                End With
        End Select

        ' 枠によらず等倍
        wRect = FrmMain.PictureBox9.Width
        hRect = FrmMain.PictureBox9.Height

        ' 枠サイズより小さいのか大きいのか
        pwZoom = CSng(wRect) / CSng(wRectOrg)
        ' Example: 654 by 558 over 100 by 75 gives 6.54 and 7.44, so 6.54 is kept and the picture
        ' covers 654 by 490.5.
        phZoom = CSng(hRect) / CSng(hRectOrg)
        pnscale = pwZoom ' とりあえずどちらかにしておき

        ' The width ratio is smaller here, so the test leaves pnscale unchanged.
        If pwZoom >= phZoom Then
            pnscale = phZoom
        End If

        With FrmMain.PictureBox9
            .SizeMode = PictureBoxSizeMode.StretchImage  '画像を拡大・縮小する
            If .Image IsNot Nothing Then .Image.Dispose() ' 前の表示用ﾋﾞｯﾄﾏｯﾌﾟを解放
            ' The bitmap is recreated at PictureBox9's size.
            .Image = New Bitmap(.Width, .Height)
            gra = Graphics.FromImage(.Image) ' 描画用ｸﾞﾗﾌｨｯｸｵﾌﾞｼﾞｪｸﾄをPictureBox9の画像から作成
            With gra
                .Clear(FrmMain.BackColor)
                ' 初期化
                .ResetTransform()
            End With

            gra.ScaleTransform(pnscale, pnscale)
            ' The unscaled destination is PictureBox90's control size.
            gra.DrawImage(FrmMain.PictureBox90.Image, 0, 0, wRectOrg, hRectOrg)
            '描画
            .Refresh()

            ' --- 評価表示
            If FrmMain.gstrLicense = "00" Then
                pstr(1) = "評価版です。"
                pstr(2) = "評価版です。"

                .Font = New Font("ＭＳ Ｐゴシック", 40)
                ' Text positions come from PictureBox90's size, not from PictureBox9's, and are
                ' then multiplied by pnscale through the transform.
                gra.DrawString(pstr(1), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox90.Width / 2 - 50), CSng(FrmMain.PictureBox90.Height / 2 - 50))
                gra.DrawString(pstr(2), .Font, Brushes.GreenYellow, CSng(FrmMain.PictureBox90.Width / 2 - 50), CSng(FrmMain.PictureBox90.Height / 2 + 50))

                '更新 --- 追加(060724)
                .Image = .Image
            End If
            ' gra is disposed after drawing.
            gra.Dispose()

            ' In a 558 square the same source uses 5.58 and covers 558 by 418.5. "R90" puts the
            ' blank strip on the left and "L90" on the right.
            Select Case (pstrRotate)
                Case "R90"
                    .Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    .Image = .Image
                Case "L90"
                    .Image.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    .Image = .Image
            End Select

            ' PictureBox9 is shown at the end.
            .Visible = True
        End With
    End Sub
#End Region


End Module
