' Fills one row of display boxes with scaled copies of the pictures held in a second row of boxes,
' and loads image files into two more boxes at the files' own pixel size. Each DispPicNNtoPicMM
' method reads the source box's size and the target box's size. It takes the smaller of the width
' and height factors, so the whole picture fits with its proportions kept, and saves that factor
' in the matching gsngRatioP field. It then paints the copy onto a new bitmap the size of the
' target. The source box must already hold an image, or the method returns and leaves the target
' untouched. When the shared gstrLicense value is "00", two lines of text are painted over each
' copy. DispOneImagePic89 and DispOneImagePic90 read a file into memory and hand the decoded image
' to their box, which resizes itself to fit it.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"
#End Region
    '---フォームの縮率-------------------------------------------
    Private gsngRatioP27 As Single
    ''' <summary>
    ''' Scale factors, one per display box. In this file, each of P27 through P41 is written by the
    ''' DispPic method whose target box has the same number. The field holds the factor last used to
    ''' fit that box's picture, for example 0.5 when an 800-pixel-wide source is fitted into a
    ''' 400-pixel-wide box.
    ''' </summary>
    Private gsngRatioP28 As Single
    Private gsngRatioP29 As Single
    Private gsngRatioP30 As Single
    Private gsngRatioP31 As Single
    Private gsngRatioP32 As Single
    Private gsngRatioP33 As Single
    Private gsngRatioP34 As Single
    Private gsngRatioP35 As Single
    Private gsngRatioP36 As Single
    Private gsngRatioP37 As Single
    Private gsngRatioP38 As Single
    Private gsngRatioP39 As Single
    Private gsngRatioP40 As Single
    Private gsngRatioP41 As Single
    Private gsngRatioP42 As Single
    Private gsngRatioP43 As Single
    Private gsngRatioP44 As Single
    Private gsngRatioP45 As Single
    Private gsngRatioP46 As Single
    Private gsngRatioP47 As Single
    Private gsngRatioP48 As Single
    Private gsngRatioP49 As Single
    Private gsngRatioP50 As Single
    Private gsngRatioP51 As Single
    Private gsngRatioP52 As Single
    Private gsngRatioP53 As Single
    Private gsngRatioP54 As Single
    Private gsngRatioP55 As Single
    Private gsngRatioP56 As Single
    Private gsngRatioP57 As Single
    Private gsngRatioP58 As Single

    ''' <summary>
    ''' Target boxes for the DispPic methods below. Each call gives the box a fresh bitmap of the
    ''' box's current size, so the box's Width and Height must be final before a copy is drawn.
    ''' Because StretchImage is set, resizing the box later stretches the stored bitmap instead of
    ''' redrawing it.
    ''' </summary>
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox

    '*******************************************************************************
    '* 機能：画像ファイルをpic89に表示
    '* 入力：
    '   pfileName：画像ファイルのパス
    '*******************************************************************************
    Public Sub DispOneImagePic89(pfileName As String)
        'オリジナル画像
        If Len(pfileName) = 0 Then
            ' Len returns 0 for both Nothing and an empty string, so either one returns here and
            ' leaves any earlier picture in box 89 in place.
            Exit Sub
        End If
        'Mキャプチャー&Mムービー
        With PictureBox89
            'Picの大きさを画像に合わせる
            .SizeMode = PictureBoxSizeMode.AutoSize

            '新しい方法 ----- 170608
            Dim f As New System.IO.MemoryStream(File.ReadAllBytes(pfileName)) '※１
            ' AutoSize above makes the box take the image's pixel size, so its Width and Height
            ' match the picture after this assignment. A missing or unreadable file throws from
            ' the read or the decoder, and nothing here catches it.
            .Image = Image.FromStream(f) '※２
            ' ReadAllBytes has already closed the file, so this method keeps no handle on it. The
            ' memory stream stays open, as GDI+ needs it for the image's lifetime.
        End With
    End Sub
    '*******************************************************************************
    '* 機能：画像ファイルをpic90に表示
    '* 入力：
    '   pfileName：画像ファイルのパス
    '*******************************************************************************
    Public Sub DispOneImagePic90(pfileName As String)
        'オリジナル画像
        If Len(pfileName) = 0 Then
            ' Same guard as the box 89 loader: a null or empty path leaves box 90 showing whatever
            ' it held before.
            Exit Sub
        End If
        'Mキャプチャー&Mムービー
        With PictureBox90
            'Picの大きさを画像に合わせる
            .SizeMode = PictureBoxSizeMode.AutoSize

            '新しい方法 ----- 170608
            Dim f As New System.IO.MemoryStream(File.ReadAllBytes(pfileName)) '※１
            ' Decoding from the in-memory copy, rather than from the path, means the file on disk
            ' can be overwritten or deleted right after this call. With AutoSize, a 1920x1080 file
            ' makes box 90 1920x1080.
            .Image = Image.FromStream(f) '※２
            ' The file is closed by ReadAllBytes before decoding, so no file handle is kept by this
            ' method; the memory stream stays open for the image's lifetime.
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic59--->pic27に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic59toPic27(pstrPathFile As String)
        ' Copies the picture in box 59 into box 27, scaled uniformly to fit. The source size used
        ' is box 59's on-screen Width and Height, not the image's own pixel size, so the picture
        ' is copied at the size box 59 currently has.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox59
            ' With no picture in box 59 the method returns at once. Box 27's contents and
            ' gsngRatioP27 then stay exactly as the previous call left them.
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox27.Width
        lngBaseH = PictureBox27.Height
        ' When box 59 is in AutoSize mode, its Width and Height equal the image's pixel size. In
        ' other modes the box's own size is used as it stands.
        lngPW = PictureBox59.Width
        lngPH = PictureBox59.Height
        ' Each factor is target size divided by source size: a value below 1 shrinks the picture
        ' and a value above 1 enlarges it. Converting to Single keeps the fraction. Single
        ' division does not throw, so a zero source side gives an infinite factor instead of an
        ' error.
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        ' The smaller factor is kept so both sides fit. Example: frame 400x300, source 800x400
        ' gives sngRatioW = 0.5 and sngRatioH = 0.75, so 0.5 is kept. The picture is drawn 400x200, and
        ' the bottom 100 rows stay in the background colour. On a tie both values are equal, so
        ' the choice does not matter.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        ' The factor is stored before drawing, so the field matches the bitmap now in box 27. It
        ' changes only when box 59 has a picture.
        gsngRatioP27 = sngRatio  '比率計算
        With PictureBox27
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' The canvas is a new bitmap of box 27's own size, and a zero width or height makes
            ' the Bitmap constructor throw. The previous image object is replaced, not drawn over.
            .Image = New Bitmap(.Width, .Height)
            ' Everything drawn through objGraphics goes into the bitmap held in Image, not onto
            ' the screen, which is why a Refresh follows.
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                ' A new Bitmap starts fully transparent. Without this Clear, the band that the
                ' fitted picture does not cover would show whatever the box paints behind its
                ' image.
                .Clear(Me.BackColor)    'クリア
                ' Leaves the identity transform, so the scale applied next is the only mapping in
                ' effect.
                .ResetTransform()       '初期化
            End With
            ' Scaling the whole canvas lets DrawImage use source-box coordinates, and every size
            ' and position drawn afterwards, the text included, is multiplied by sngRatio.
            ' Example: box 59 at 640x480 and box 27 at 320x300 give 0.5 and 0.625. The method
            ' keeps 0.5, so the picture lands at 320x240 from the top-left corner.
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            ' Drawing at the origin with the source box's width and height fills that rectangle
            ' whatever the image's own pixel size is. After the transform, the rectangle on the
            ' bitmap is the source size times sngRatio.
            objGraphics.DrawImage(PictureBox59.Image, 0, 0, PictureBox59.Width, PictureBox59.Height)
            ' Repaints box 27 with the scaled picture now. The text drawn below reaches the screen
            ' only through the Image reassignment that follows it.
            .Refresh()
            ' gstrLicense is shared with the rest of the class, and only the exact value "00" adds
            ' the overlay.
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                ' The font is stored on box 27 and read back for DrawString. Because of the scale
                ' transform, the text is drawn at sngRatio times its 30-point size, so it is half
                ' as large at a factor of 0.5.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' Positions are in source-box coordinates, 50 left of and 50 above the source
                ' centre for the first line, and 50 below it for the second. Example: a 640x480
                ' source gives (270,190) and (270,290), which land at (135,95) and (135,145) on
                ' box 27 at a factor of 0.5. The "/" operator divides in floating point, so odd
                ' sizes give half-pixel positions.
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox59.Width / 2 - 50, PictureBox59.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox59.Width / 2 - 50, PictureBox59.Height / 2 + 50)
                ' Assigning the same bitmap back to Image makes the box repaint, so the text drawn
                ' after the Refresh above becomes visible.
                .Image = .Image
            End If
            ' Disposing the Graphics releases only the drawing surface; the bitmap stays in box
            ' 27's Image.
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic60--->pic28に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic60toPic28(pstrPathFile As String)
        ' Same steps as the box 59 copier, here from box 60 into box 28, with the factor kept in
        ' gsngRatioP28.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox60
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox28.Width
        lngBaseH = PictureBox28.Height
        lngPW = PictureBox60.Width
        lngPH = PictureBox60.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        ' Example where width decides: box 28 at 200x200 and box 60 at 400x200 give 0.5 and 1.0.
        ' Since 0.5 >= 1.0 is false, 0.5 stays, and the copy is 200x100 with a background band
        ' below it.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP28 = sngRatio  '比率計算
        With PictureBox28
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox60.Image, 0, 0, PictureBox60.Width, PictureBox60.Height)
            .Refresh()
            ' The overlay positions are worked out from box 60's size, then scaled with the
            ' picture, so the text stays over the same part of the copy whatever size box 28 has.
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox60.Width / 2 - 50, PictureBox60.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox60.Width / 2 - 50, PictureBox60.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic61--->pic29に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic61toPic29(pstrPathFile As String)
        ' Copies box 61 into box 29 with the same fitting rule; box 61 must already hold a
        ' picture, or nothing changes.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox61
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox29.Width
        lngBaseH = PictureBox29.Height
        lngPW = PictureBox61.Width
        lngPH = PictureBox61.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        ' Example where height decides: box 29 at 300x100 and box 61 at 300x200 give 1.0 and 0.5.
        ' Since 1.0 >= 0.5, the factor becomes 0.5, the copy is 150x100, and the right half of box
        ' 29 keeps the background colour.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP29 = sngRatio  '比率計算
        With PictureBox29
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox61.Image, 0, 0, PictureBox61.Width, PictureBox61.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox61.Width / 2 - 50, PictureBox61.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox61.Width / 2 - 50, PictureBox61.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic62--->pic30に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic62toPic30(pstrPathFile As String)
        ' Copies box 62 into box 30; a target larger than the source enlarges the picture instead
        ' of shrinking it.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox62
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox30.Width
        lngBaseH = PictureBox30.Height
        lngPW = PictureBox62.Width
        lngPH = PictureBox62.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        ' Example of enlarging: box 30 at 600x400 and box 62 at 300x250 give 2.0 and 1.6. The
        ' factor 1.6 is used, so the copy is 480x400, with an 120-pixel background band on the
        ' right.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP30 = sngRatio  '比率計算
        With PictureBox30
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox62.Image, 0, 0, PictureBox62.Width, PictureBox62.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox62.Width / 2 - 50, PictureBox62.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox62.Width / 2 - 50, PictureBox62.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic63--->pic31に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic63toPic31(pstrPathFile As String)
        ' Copies box 63 into box 31, keeping the factor in gsngRatioP31.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox63
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox31.Width
        lngBaseH = PictureBox31.Height
        lngPW = PictureBox63.Width
        lngPH = PictureBox63.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        ' When the proportions match, for example box 31 at 320x240 and box 63 at 640x480, both
        ' factors are 0.5. Either branch then leaves 0.5, and the copy fills box 31 with no
        ' background band.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP31 = sngRatio  '比率計算
        With PictureBox31
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox63.Image, 0, 0, PictureBox63.Width, PictureBox63.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox63.Width / 2 - 50, PictureBox63.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox63.Width / 2 - 50, PictureBox63.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic64--->pic32に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic64toPic32(pstrPathFile As String)
        ' Copies box 64 into box 32 by the same route: size check, factor, fresh bitmap, scaled
        ' draw, then the optional overlay.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox64
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox32.Width
        lngBaseH = PictureBox32.Height
        lngPW = PictureBox64.Width
        lngPH = PictureBox64.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP32 = sngRatio  '比率計算
        With PictureBox32
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' Each call builds a new bitmap, so calling again does not stack pictures.
            ' gsngRatioP32 is overwritten on every call in which box 64 has a picture.
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox64.Image, 0, 0, PictureBox64.Width, PictureBox64.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox64.Width / 2 - 50, PictureBox64.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox64.Width / 2 - 50, PictureBox64.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic65--->pic33に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic65toPic33(pstrPathFile As String)
        ' Copies box 65 into box 33, keeping the factor in gsngRatioP33.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox65
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox33.Width
        lngBaseH = PictureBox33.Height
        lngPW = PictureBox65.Width
        lngPH = PictureBox65.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP33 = sngRatio  '比率計算
        With PictureBox33
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            ' Because the smaller factor is used, the scaled rectangle fits inside box 33's bitmap
            ' in both directions, and one side is filled exactly. Drawing that would extend past
            ' the bitmap is clipped by the Graphics.
            objGraphics.DrawImage(PictureBox65.Image, 0, 0, PictureBox65.Width, PictureBox65.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox65.Width / 2 - 50, PictureBox65.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox65.Width / 2 - 50, PictureBox65.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic66--->pic34に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic66toPic34(pstrPathFile As String)
        ' Copies box 66 into box 34, keeping the factor in gsngRatioP34.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox66
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox34.Width
        lngBaseH = PictureBox34.Height
        lngPW = PictureBox66.Width
        lngPH = PictureBox66.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        ' If box 66 has zero width, sngRatioW is infinite, so this test selects sngRatioH. If box
        ' 66 has zero height, sngRatioH is infinite, and sngRatioW is kept.
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP34 = sngRatio  '比率計算
        With PictureBox34
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox66.Image, 0, 0, PictureBox66.Width, PictureBox66.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox66.Width / 2 - 50, PictureBox66.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox66.Width / 2 - 50, PictureBox66.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic67--->pic35に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic67toPic35(pstrPathFile As String)
        ' Copies box 67 into box 35, keeping the factor in gsngRatioP35.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox67
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox35.Width
        lngBaseH = PictureBox35.Height
        lngPW = PictureBox67.Width
        lngPH = PictureBox67.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP35 = sngRatio  '比率計算
        With PictureBox35
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox67.Image, 0, 0, PictureBox67.Width, PictureBox67.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                ' Overlay example: box 67 at 300x200 places the lines at (100,50) and (100,150) in
                ' source coordinates. At a factor of 1.2 they appear at (120,60) and (120,180) on
                ' box 35, with the text drawn 1.2 times larger.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox67.Width / 2 - 50, PictureBox67.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox67.Width / 2 - 50, PictureBox67.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic68--->pic36に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic68toPic36(pstrPathFile As String)
        ' Copies box 68 into box 36, keeping the factor in gsngRatioP36.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox68
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox36.Width
        lngBaseH = PictureBox36.Height
        lngPW = PictureBox68.Width
        lngPH = PictureBox68.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP36 = sngRatio  '比率計算
        With PictureBox36
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                ' The transform is reset before scaling, so the factor is applied once to the
                ' fresh Graphics and does not multiply with any earlier scale.
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox68.Image, 0, 0, PictureBox68.Width, PictureBox68.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox68.Width / 2 - 50, PictureBox68.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox68.Width / 2 - 50, PictureBox68.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic69--->pic37に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic69toPic37(pstrPathFile As String)
        ' Copies box 69 into box 37, keeping the factor in gsngRatioP37.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox69
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox37.Width
        lngBaseH = PictureBox37.Height
        lngPW = PictureBox69.Width
        lngPH = PictureBox69.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP37 = sngRatio  '比率計算
        With PictureBox37
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            ' The picture is anchored at the top-left corner, so any spare space from the fit
            ' appears only on the right or at the bottom of box 37, never on both sides.
            objGraphics.DrawImage(PictureBox69.Image, 0, 0, PictureBox69.Width, PictureBox69.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox69.Width / 2 - 50, PictureBox69.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox69.Width / 2 - 50, PictureBox69.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic70--->pic38に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic70toPic38(pstrPathFile As String)
        ' Copies box 70 into box 38, keeping the factor in gsngRatioP38.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox70
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox38.Width
        lngBaseH = PictureBox38.Height
        lngPW = PictureBox70.Width
        lngPH = PictureBox70.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP38 = sngRatio  '比率計算
        With PictureBox38
            ' StretchImage is set here on every call, so box 38 shows its bitmap scaled to the box
            ' even if another mode was set on it earlier.
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox70.Image, 0, 0, PictureBox70.Width, PictureBox70.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox70.Width / 2 - 50, PictureBox70.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox70.Width / 2 - 50, PictureBox70.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic71--->pic39に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic71toPic39(pstrPathFile As String)
        ' Copies box 71 into box 39, keeping the factor in gsngRatioP39.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox71
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox39.Width
        lngBaseH = PictureBox39.Height
        lngPW = PictureBox71.Width
        lngPH = PictureBox71.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        gsngRatioP39 = sngRatio  '比率計算
        With PictureBox39
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox71.Image, 0, 0, PictureBox71.Width, PictureBox71.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox71.Width / 2 - 50, PictureBox71.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox71.Width / 2 - 50, PictureBox71.Height / 2 + 50)
                ' Without this reassignment, box 39 would keep showing the picture as painted by
                ' the Refresh above, without the overlay text, until its next repaint.
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic72--->pic40に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic72toPic40(pstrPathFile As String)
        ' Copies box 72 into box 40, keeping the factor in gsngRatioP40.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox72
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox40.Width
        lngBaseH = PictureBox40.Height
        lngPW = PictureBox72.Width
        lngPH = PictureBox72.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        ' gsngRatioP40 is set before the new bitmap is created. If the Bitmap constructor throws
        ' on a zero-sized box 40, the field already holds the new factor while the box keeps its
        ' old image.
        gsngRatioP40 = sngRatio  '比率計算
        With PictureBox40
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox72.Image, 0, 0, PictureBox72.Width, PictureBox72.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox72.Width / 2 - 50, PictureBox72.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox72.Width / 2 - 50, PictureBox72.Height / 2 + 50)
                .Image = .Image
            End If
            objGraphics.Dispose()
        End With
    End Sub
    '*******************************************************************************
    '* 機能：pic73--->pic41に読込み処理
    '* 入力：
    '   pstrPathFile：読込み対象パス
    '*******************************************************************************
    Public Sub DispPic73toPic41(pstrPathFile As String)
        ' Copies box 73 into box 41, keeping the factor in gsngRatioP41; it is the last of the
        ' box-to-box copiers in this file.
        Dim objGraphics As Graphics
        Dim lngBaseH As Long
        Dim lngBaseW As Long
        Dim sngRatioH As Single
        Dim sngRatioW As Single
        Dim lngPW As Long
        Dim lngPH As Long
        '  現在の位置に画像を表示
        Dim strWord(10) As String
        With PictureBox73
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        '-----幅、高さの取得------------
        lngBaseW = PictureBox41.Width
        lngBaseH = PictureBox41.Height
        lngPW = PictureBox73.Width
        lngPH = PictureBox73.Height
        sngRatioW = CSng(lngBaseW) / CSng(lngPW)
        sngRatioH = CSng(lngBaseH) / CSng(lngPH)
        '縦と横の短い方に倍率を合わせる
        Dim sngRatio As Single
        sngRatio = sngRatioW
        If sngRatioW >= sngRatioH Then
            sngRatio = sngRatioH
        End If
        ' Example: box 41 at 250x250 and box 73 at 500x1000 give 0.5 and 0.25. The method stores
        ' 0.25, and the copy is 125x250.
        gsngRatioP41 = sngRatio  '比率計算
        With PictureBox41
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            objGraphics = Graphics.FromImage(.Image)
            With objGraphics
                .Clear(Me.BackColor)    'クリア
                .ResetTransform()       '初期化
            End With
            objGraphics.ScaleTransform(sngRatio, sngRatio)
            objGraphics.DrawImage(PictureBox73.Image, 0, 0, PictureBox73.Width, PictureBox73.Height)
            .Refresh()
            If gstrLicense = "00" Then  'ライセンスコード無し
                strWord(1) = "評価版です。"
                strWord(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                objGraphics.DrawString(strWord(1), .Font, Brushes.GreenYellow, PictureBox73.Width / 2 - 50, PictureBox73.Height / 2 - 50)
                objGraphics.DrawString(strWord(2), .Font, Brushes.GreenYellow, PictureBox73.Width / 2 - 50, PictureBox73.Height / 2 + 50)
                .Image = .Image
            End If
            ' Releases the Graphics after both the picture and any overlay are drawn; the finished
            ' bitmap remains as box 41's Image.
            objGraphics.Dispose()
        End With
    End Sub
End Class
