' Mirrors sixteen source picture boxes (PictureBox74 to PictureBox89) onto display boxes
' (PictureBox42 to PictureBox57), one fixed pair per method, and every method follows the same
' steps. A method returns at once when its source has no image. Otherwise it takes the smaller of
' the destination-to-source width and height ratios and stores it in the matching gsngRatioP
' field. It then redraws the source image under that uniform scale into a new bitmap the size of
' the destination. When gstrLicense equals "00", it also draws two lines of notice text onto that
' bitmap in source units. The methods share only gstrLicense and the form's BackColor, so they can
' run in any order.
Option Explicit On
Option Strict On

Imports System.Text 'UTF-8と指定したときにEncoding.GetEncoding("UTF-8")とするために必要

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox74 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic74toPic42(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        ' Control sizes are Integer pixels widened to Long here; they become Single only for the
        ' ratio division below.
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        ' Only elements 1 and 2 of this eleven-element array are filled, each with one line of the
        ' notice drawn in the gstrLicense branch.
        Dim pPicPath(10) As String
        ' sngRatio ends as the smaller of the two axis ratios, so the scaled source fits inside
        ' the destination on both axes.
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox74.Image Is Nothing Then
            ' With no image in PictureBox74, nothing is drawn, PictureBox42 keeps whatever image
            ' it already had, and gsngRatioP42 keeps its old value.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox42.Width     '表示先の幅
        plngRDSourcHeight = PictureBox42.Height   '表示先の高さ

        ' The source size is the size of the PictureBox74 control, not the pixel size of its
        ' image, so the scale maps this control area onto PictureBox42.
        plngSourcWidth = PictureBox74.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox74.Height     '表示元の高さ

        ' This is Single division, so a zero source width with a nonzero destination width gives
        ' positive infinity rather than an exception, and the height ratio then wins the
        ' comparison below.
        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Example: destination 320x240 and source 640x360 give W = 0.5 and H ≈ 0.667; W is
        ' smaller, so the ratio stays 0.5. When the two ratios are equal the height one is taken,
        ' which is the same value.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' The chosen ratio is kept in the form-level gsngRatioP42 and is overwritten on every call
        ' that gets past the image check.
        gsngRatioP42 = sngRatio

        With PictureBox42
            ' The bitmap is made at the control's own size, so StretchImage shows it 1:1. If the
            ' control is resized later, the same bitmap is stretched to the new size without being
            ' redrawn.
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' A fresh bitmap on every call means nothing drawn by an earlier call remains. A zero
            ' destination width or height makes the Bitmap constructor throw.
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                ' BackColor has no leading dot here, so it is the form's background color, not
                ' PictureBox42's. It fills every part of the bitmap that the scaled source does
                ' not cover.
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            ' From here on, every coordinate drawn is in source-control units multiplied by
            ' sngRatio. With ratio 0.5, the image drawn at 640x360 covers 320x180 of a 320x240
            ' bitmap, leaving a 60-pixel background band at the bottom.
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox74.Image, 0, 0, PictureBox74.Width, PictureBox74.Height)

            ' Refresh repaints PictureBox42 with the bitmap as drawn so far, before any notice
            ' text is added.
            .Refresh()
            ' The notice is drawn only when gstrLicense equals "00"; any other value leaves the
            ' copied image unmarked.
            If gstrLicense = "00" Then
                ' Both lines hold the same text and are drawn 100 source units apart vertically.
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                ' The font is assigned to PictureBox42's own Font property and read back from
                ' there; its size 30 is also multiplied by sngRatio because the transform is still
                ' active.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' Positions come from the source control's size because the transform maps them: a
                ' 640x360 source gives (270, 130) and (270, 230), which land at (135, 65) and
                ' (135, 115) at ratio 0.5. The / operator yields Double, hence CSng.
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox74.Width / 2 - 50), CSng(PictureBox74.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox74.Width / 2 - 50), CSng(PictureBox74.Height / 2 + 50))
                ' Assigning the same bitmap back hands it to the control again once the text is on
                ' it.
                .Image = .Image
            End If
        End With
        ' Only the Graphics object is released; the bitmap stays in use as PictureBox42's Image.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox75 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic75toPic43(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox75.Image Is Nothing Then
            ' Without an image in PictureBox75, PictureBox43 and gsngRatioP43 are left exactly as
            ' an earlier call set them.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox43.Width     '表示先の幅
        plngRDSourcHeight = PictureBox43.Height   '表示先の高さ

        plngSourcWidth = PictureBox75.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox75.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Example: destination 200x300 and source 400x400 give W = 0.5 and H = 0.75, so the ratio
        ' is 0.5. The copy covers 200x200, and the lower 100 pixels of PictureBox43 show the
        ' form's back color.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP43 receives the ratio that was used for this drawing.
        gsngRatioP43 = sngRatio

        With PictureBox43
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            ' The scale is applied once, so image and notice text share the same mapping from
            ' PictureBox75 units to PictureBox43 pixels.
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox75.Image, 0, 0, PictureBox75.Width, PictureBox75.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' For a 400x400 source, the lines start at (150, 150) and (150, 250) in source
                ' units, which is (75, 75) and (75, 125) on PictureBox43 at ratio 0.5.
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox75.Width / 2 - 50), CSng(PictureBox75.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox75.Width / 2 - 50), CSng(PictureBox75.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox76 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic76toPic44(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox76.Image Is Nothing Then
            ' An empty PictureBox76 ends the call before any size is read.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox44.Width     '表示先の幅
        plngRDSourcHeight = PictureBox44.Height   '表示先の高さ

        plngSourcWidth = PictureBox76.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox76.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Example where height limits: destination 400x200 and source 400x400 give W = 1 and H =
        ' 0.5, so the ratio is 0.5; the copy is 200x200 and a 200-pixel band on the right keeps
        ' the back color.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP44 keeps the scale last used for PictureBox44.
        gsngRatioP44 = sngRatio

        With PictureBox44
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            ' Because the scale is below 1 in this example, the 30-point font also draws at half
            ' size.
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox76.Image, 0, 0, PictureBox76.Width, PictureBox76.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox76.Width / 2 - 50), CSng(PictureBox76.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox76.Width / 2 - 50), CSng(PictureBox76.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object is released after both the image and any notice are drawn; disposing
        ' it earlier would make the DrawString calls fail.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox77 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic77toPic45(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox77.Image Is Nothing Then
            ' An empty PictureBox77 leaves PictureBox45 untouched.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox45.Width     '表示先の幅
        plngRDSourcHeight = PictureBox45.Height   '表示先の高さ

        plngSourcWidth = PictureBox77.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox77.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' The ratio can exceed 1: destination 600x600 and source 300x200 give W = 2 and H = 3, so
        ' the ratio is 2 and the copy fills 600x400.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP45 holds the ratio for PictureBox45, including values above 1.
        gsngRatioP45 = sngRatio

        With PictureBox45
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            ' At ratio 2, the 30-point notice font is drawn twice as large on PictureBox45.
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox77.Image, 0, 0, PictureBox77.Width, PictureBox77.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox77.Width / 2 - 50), CSng(PictureBox77.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox77.Width / 2 - 50), CSng(PictureBox77.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The bitmap keeps everything drawn on it after this release.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox78 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic78toPic46(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox78.Image Is Nothing Then
            ' With no image in PictureBox78 the method does nothing.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox46.Width     '表示先の幅
        plngRDSourcHeight = PictureBox46.Height   '表示先の高さ

        plngSourcWidth = PictureBox78.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox78.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Equal ratios take this branch: destination 300x150 and source 600x300 give 0.5 on both
        ' axes, and the copy fills all of PictureBox46.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' Stored in gsngRatioP46 only after the size checks and ratio choice are complete.
        gsngRatioP46 = sngRatio

        With PictureBox46
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox78.Image, 0, 0, PictureBox78.Width, PictureBox78.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' The second line is drawn with the same font and brush, 100 source units below
                ' the first.
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox78.Width / 2 - 50), CSng(PictureBox78.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox78.Width / 2 - 50), CSng(PictureBox78.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' Disposing the Graphics object does not dispose the bitmap now shown by PictureBox46.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox79 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic79toPic47(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox79.Image Is Nothing Then
            ' An empty PictureBox79 ends the call.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox47.Width     '表示先の幅
        plngRDSourcHeight = PictureBox47.Height   '表示先の高さ

        plngSourcWidth = PictureBox79.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox79.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' The smaller ratio keeps the aspect of the PictureBox79 area; using the larger one would
        ' push part of the copy past the edge of PictureBox47.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP47 records the scale for PictureBox47.
        gsngRatioP47 = sngRatio

        With PictureBox47
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox79.Image, 0, 0, PictureBox79.Width, PictureBox79.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' A small source can put the text partly off the bitmap: a source of 80x60 gives x
                ' = 40 - 50 = -10 and y = 30 - 50 = -20, so the first line starts above and left
                ' of the origin and is clipped.
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox79.Width / 2 - 50), CSng(PictureBox79.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox79.Width / 2 - 50), CSng(PictureBox79.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object is released once drawing on PictureBox47's bitmap is finished.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox80 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic80toPic48(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox80.Image Is Nothing Then
            ' With PictureBox80 empty, PictureBox48 is not touched.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox48.Width     '表示先の幅
        plngRDSourcHeight = PictureBox48.Height   '表示先の高さ

        plngSourcWidth = PictureBox80.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox80.Height     '表示元の高さ

        ' Example with a zero source width: destination 100x100 and source 0x50 give W = positive
        ' infinity and H = 2, so the height ratio 2 is chosen.
        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP48 gets the chosen ratio.
        gsngRatioP48 = sngRatio

        With PictureBox48
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            ' The image is drawn at the PictureBox80 control size, then scaled by this transform.
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox80.Image, 0, 0, PictureBox80.Width, PictureBox80.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox80.Width / 2 - 50), CSng(PictureBox80.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox80.Width / 2 - 50), CSng(PictureBox80.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' Only the Graphics object is released; the bitmap remains in use by PictureBox48.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox81 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic81toPic49(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox81.Image Is Nothing Then
            ' An empty PictureBox81 returns before any state changes.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox49.Width     '表示先の幅
        plngRDSourcHeight = PictureBox49.Height   '表示先の高さ

        plngSourcWidth = PictureBox81.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox81.Height     '表示元の高さ

        ' Controls of the same size give W = H = 1, so the copy is drawn 1:1 onto PictureBox49.
        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP49 is written on each call that gets past the image check.
        gsngRatioP49 = sngRatio

        With PictureBox49
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox81.Image, 0, 0, PictureBox81.Width, PictureBox81.Height)

            ' Refresh shows the copied image before the notice branch runs, so the notice appears
            ' on the already-shown bitmap.
            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox81.Width / 2 - 50), CSng(PictureBox81.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox81.Width / 2 - 50), CSng(PictureBox81.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object is released at the end of the method.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox82 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic82toPic50(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox82.Image Is Nothing Then
            ' An empty PictureBox82 leaves PictureBox50 and gsngRatioP50 unchanged.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox50.Width     '表示先の幅
        plngRDSourcHeight = PictureBox50.Height   '表示先の高さ

        plngSourcWidth = PictureBox82.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox82.Height     '表示元の高さ

        ' The Long sizes are converted to Single here so the division keeps its fraction instead
        ' of truncating.
        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP50 holds the scale used for PictureBox50.
        gsngRatioP50 = sngRatio

        With PictureBox50
            ' StretchImage applies to the bitmap set on the next line; at equal sizes there is no
            ' visible stretching.
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox82.Image, 0, 0, PictureBox82.Width, PictureBox82.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox82.Width / 2 - 50), CSng(PictureBox82.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox82.Width / 2 - 50), CSng(PictureBox82.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object is released once PictureBox50's bitmap is complete.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox83 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic83toPic51(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox83.Image Is Nothing Then
            ' An empty PictureBox83 ends the call.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox51.Width     '表示先の幅
        plngRDSourcHeight = PictureBox51.Height   '表示先の高さ

        plngSourcWidth = PictureBox83.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox83.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Example: destination 150x100 and source 300x300 give W = 0.5 and H ≈ 0.333, so the ratio
        ' is about 0.333 and the copy is 100x100.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP51 gets the ratio computed above.
        gsngRatioP51 = sngRatio

        With PictureBox51
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox83.Image, 0, 0, PictureBox83.Width, PictureBox83.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                ' This font stays assigned to PictureBox51 after the method returns.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox83.Width / 2 - 50), CSng(PictureBox83.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox83.Width / 2 - 50), CSng(PictureBox83.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object for PictureBox51's bitmap is released here.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox84 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic84toPic52(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox84.Image Is Nothing Then
            ' With PictureBox84 empty, an earlier copy stays on PictureBox52.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox52.Width     '表示先の幅
        plngRDSourcHeight = PictureBox52.Height   '表示先の高さ

        plngSourcWidth = PictureBox84.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox84.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' The comparison picks the smaller ratio; in a tie the height ratio is used.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP52 records the scale.
        gsngRatioP52 = sngRatio

        With PictureBox52
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' Each call replaces PictureBox52's Image with this new bitmap.
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox84.Image, 0, 0, PictureBox84.Width, PictureBox84.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox84.Width / 2 - 50), CSng(PictureBox84.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox84.Width / 2 - 50), CSng(PictureBox84.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' Only the Graphics object is released here.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox85 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic85toPic53(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox85.Image Is Nothing Then
            ' An empty PictureBox85 leaves everything unchanged.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox53.Width     '表示先の幅
        plngRDSourcHeight = PictureBox53.Height   '表示先の高さ

        plngSourcWidth = PictureBox85.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox85.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        If sngRatioW >= sngRatioH Then
            ' The height ratio applies when it is the smaller (or equal) of the two.
            sngRatio = sngRatioH
        End If

        ' gsngRatioP53 gets the ratio for PictureBox53.
        gsngRatioP53 = sngRatio

        With PictureBox53
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox85.Image, 0, 0, PictureBox85.Width, PictureBox85.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                ' The font is assigned anew on every call in this branch, replacing PictureBox53's
                ' previous Font.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox85.Width / 2 - 50), CSng(PictureBox85.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox85.Width / 2 - 50), CSng(PictureBox85.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object is released; the bitmap stays on PictureBox53.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox86 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic86toPic54(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox86.Image Is Nothing Then
            ' An empty PictureBox86 returns before any drawing.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox54.Width     '表示先の幅
        plngRDSourcHeight = PictureBox54.Height   '表示先の高さ

        plngSourcWidth = PictureBox86.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox86.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Example: destination 500x100 and source 250x250 give W = 2 and H = 0.4, so the ratio is
        ' 0.4 and the copy is 100x100.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP54 receives the ratio.
        gsngRatioP54 = sngRatio

        With PictureBox54
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                ' The clear uses the form's back color, so uncovered parts of PictureBox54 match
                ' the form rather than the box.
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox86.Image, 0, 0, PictureBox86.Width, PictureBox86.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox86.Width / 2 - 50), CSng(PictureBox86.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox86.Width / 2 - 50), CSng(PictureBox86.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object for PictureBox54 is released here.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox87 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic87toPic55(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox87.Image Is Nothing Then
            ' With no image in PictureBox87, the call ends.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox55.Width     '表示先の幅
        plngRDSourcHeight = PictureBox55.Height   '表示先の高さ

        plngSourcWidth = PictureBox87.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox87.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' The ratio comparison works on Single values derived from the control sizes.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP55 holds the scale for PictureBox55.
        gsngRatioP55 = sngRatio

        With PictureBox55
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox87.Image, 0, 0, PictureBox87.Width, PictureBox87.Height)

            ' PictureBox55 is repainted before any notice is drawn.
            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox87.Width / 2 - 50), CSng(PictureBox87.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox87.Width / 2 - 50), CSng(PictureBox87.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object is released after all drawing on PictureBox55's bitmap is done.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox88 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic88toPic56(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox88.Image Is Nothing Then
            ' An empty PictureBox88 ends the call with nothing changed.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox56.Width     '表示先の幅
        plngRDSourcHeight = PictureBox56.Height   '表示先の高さ

        plngSourcWidth = PictureBox88.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox88.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' Example: destination 250x250 and source 300x400 give W ≈ 0.833 and H = 0.625, so the
        ' ratio is 0.625 and the copy spans 187.5x250.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP56 receives the ratio.
        gsngRatioP56 = sngRatio

        With PictureBox56
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox88.Image, 0, 0, PictureBox88.Width, PictureBox88.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' Text positions are in PictureBox88 units and are scaled onto PictureBox56 by the
                ' transform.
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox88.Width / 2 - 50), CSng(PictureBox88.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox88.Width / 2 - 50), CSng(PictureBox88.Height / 2 + 50))
                .Image = .Image
            End If
        End With
        ' The Graphics object for PictureBox56 is released here.
        pobjGrfx.Dispose()

    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' [機能]  ウィンドウ表示パネル：画像(PictureBox89 の複製)
    'Input 	: 
    '         pstrPathFile='ファイル
    '
    'Output 	: 
    '--------------------------------------------------
    Sub DispPic89toPic57(ByVal pstrPathFile As String)

        ' オブジェクト変数
        Dim pobjGrfx As Graphics
        Dim plngRDSourcWidth As Long
        Dim plngRDSourcHeight As Long
        Dim plngSourcWidth As Long
        Dim plngSourcHeight As Long

        Dim pPicPath(10) As String
        Dim sngRatio As Single
        Dim sngRatioW As Single
        Dim sngRatioH As Single

        '------------------------------------------------------------------------
        '   存在チェック
        '------------------------------------------------------------------------
        If PictureBox89.Image Is Nothing Then
            ' Without an image in PictureBox89, PictureBox57 keeps its previous content.
            Exit Sub
        End If

        'ディスプレイの倍率を取るため
        plngRDSourcWidth = PictureBox57.Width     '表示先の幅
        plngRDSourcHeight = PictureBox57.Height   '表示先の高さ

        plngSourcWidth = PictureBox89.Width     '表示元の幅(親のChildのPictureBox)
        plngSourcHeight = PictureBox89.Height     '表示元の高さ

        sngRatioW = CSng(plngRDSourcWidth) / CSng(plngSourcWidth)
        sngRatioH = CSng(plngRDSourcHeight) / CSng(plngSourcHeight)
        sngRatio = sngRatioW

        ' The smaller ratio is chosen, as in the other fifteen methods.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If

        ' gsngRatioP57 is written with the ratio used for PictureBox57.
        gsngRatioP57 = sngRatio

        With PictureBox57
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height) '新しい描画先を作成
            pobjGrfx = Graphics.FromImage(.Image)     'Graphics型の変数に描画先を指定する
            With pobjGrfx
                .Clear(BackColor)
                '座標変換をリセットする
                .ResetTransform()
            End With
            pobjGrfx.ScaleTransform(sngRatio, sngRatio)

            ' 表示元のイメージは通常のPictureBox(描画先)に表示することもする
            pobjGrfx.DrawImage(PictureBox89.Image, 0, 0, PictureBox89.Width, PictureBox89.Height)

            .Refresh()
            If gstrLicense = "00" Then
                pPicPath(1) = "評価版です。"
                pPicPath(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                pobjGrfx.DrawString(pPicPath(1), .Font, Brushes.GreenYellow, CSng(PictureBox89.Width / 2 - 50), CSng(PictureBox89.Height / 2 - 50))
                pobjGrfx.DrawString(pPicPath(2), .Font, Brushes.GreenYellow, CSng(PictureBox89.Width / 2 - 50), CSng(PictureBox89.Height / 2 + 50))
                ' The bitmap, now carrying the notice, is assigned again to PictureBox57.
                .Image = .Image
            End If
        End With
        ' The Graphics object is released; PictureBox57 keeps the finished bitmap.
        pobjGrfx.Dispose()

    End Sub

End Class
