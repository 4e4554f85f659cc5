' Arranges the form's preview boxes into 2×2, 3×3 or 4×4 grids, loads image files into
' PictureBox6, 7 and 8 at full size, draws each of those scaled to fit into PictureBox3, 4 or 5,
' and handles mouse input on those three previews. The layout buttons record the grid in gstrMode
' and size each cell from the form's width and height. The DispPicNtoPicM routines read the
' current sizes of both boxes, so they must run after an image is loaded and after the grid is
' laid out; they store the fit ratio in gsngRatioP3, P4 or P5. The mouse handlers divide cursor
' positions by that ratio to turn preview pixels into source-image pixels, and share the
' gintXpos/gintYpos and gintDspXpos/gintDspYpos globals between MouseDown, MouseMove and MouseUp.
' Depending on the radio buttons, a click passes the whole source image on to another routine, or
' a drag draws a rubber-band rectangle and hands the selection to DrawSquerePrintImage.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches to a 3×3 grid. It hides all 35 grid boxes first, then sizes and shows only the
    ''' eight used here, so boxes from a larger earlier layout stay hidden. For example, after a 4×4
    ''' layout, PictureBox32–38 stay hidden.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Other code can read gstrMode to learn which grid is active; the two digits are the rows
        ' and columns laid out below.
        gstrMode = "33"

        PictureBox3.Visible = False  'DispImage06toPic03
        PictureBox4.Visible = False  'DispImage07toPic04
        PictureBox5.Visible = False  'DispImage08toPic05

        PictureBox27.Visible = False  'DispImage09toPic27
        PictureBox28.Visible = False  'DispImage10toPic28
        PictureBox29.Visible = False  'DispImage11toPic29
        PictureBox30.Visible = False  'DispImage12toPic30
        PictureBox31.Visible = False  'DispImage13toPic31
        PictureBox32.Visible = False  'DispImage14toPic32
        PictureBox33.Visible = False  'DispImage15toPic33
        PictureBox34.Visible = False  'DispImage16toPic34
        PictureBox35.Visible = False  'DispImage17toPic35
        PictureBox36.Visible = False  'DispImage18toPic36
        PictureBox37.Visible = False  'DispImage19toPic37
        PictureBox38.Visible = False  'DispImage20toPic38
        PictureBox39.Visible = False  'DispImage21toPic39
        PictureBox40.Visible = False  'DispImage22toPic40
        PictureBox41.Visible = False  'DispImage23toPic41
        PictureBox42.Visible = False  'DispImage24toPic42
        PictureBox43.Visible = False  'DispImage25toPic43
        PictureBox44.Visible = False  'DispImage26toPic44
        PictureBox45.Visible = False  'DispImage27toPic45
        PictureBox46.Visible = False  'DispImage28toPic46
        PictureBox47.Visible = False  'DispImage29toPic47
        PictureBox48.Visible = False  'DispImage30toPic48
        PictureBox49.Visible = False  'DispImage31toPic49
        PictureBox50.Visible = False  'DispImage32toPic50
        PictureBox51.Visible = False  'DispImage33toPic51
        PictureBox52.Visible = False  'DispImage34toPic52
        PictureBox53.Visible = False  'DispImage35toPic53
        PictureBox54.Visible = False  'DispImage36toPic54
        PictureBox55.Visible = False  'DispImage37toPic55
        PictureBox56.Visible = False  'DispImage38toPic56
        PictureBox57.Visible = False  'DispImage39toPic57
        PictureBox58.Visible = False  'DispImage40toPic58


        Dim lineH As Integer
        Dim lineW As Integer

        ' Assigning the Double result of / to an Integer rounds it. With a form 1000 wide and 800
        ' high, lineW = (1000-160)/3 = 280 and lineH = (800-42)/3 = 252.67, which rounds to 253.
        ' The 146 and 3 used below are the left and top margins of the grid.
        lineW = (Me.Width - 160) / 3
        lineH = (Me.Height - 42) / 3

        ' PictureBox1 only gets the cell size here. None of the boxes placed below sits in the
        ' top-left cell at (146, 3).
        PictureBox1.Width = lineW
        PictureBox1.Height = lineH


        ' The cells fill row by row: PictureBox3 and PictureBox4 take columns 1 and 2 of row 0.
        ' With lineW = 280, PictureBox3 goes to Left = 426 and PictureBox4 to Left = 706.
        With PictureBox3      'DispImage06toPic03
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW
        End With

        With PictureBox4      'DispImage07toPic04
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 2
        End With
        ' Row 1 holds PictureBox5, PictureBox27 and PictureBox28. Row 2 holds PictureBox29,
        ' PictureBox30 and PictureBox31, so each Top is 3 plus the row index times lineH.
        With PictureBox5      'DispImage08toPic05
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146
        End With

        With PictureBox27      'DispImage9toPic27
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW
        End With

        With PictureBox28   'DispImage10toPic28
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 2
        End With

        With PictureBox29   'DispImage11toPic29
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146
        End With

        With PictureBox30  'DispImage12toPic30
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW
        End With
        With PictureBox31  'DispImage13toPic31
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 2
        End With


        ' The boxes are shown again only after their final size and position are set.
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox27.Visible = True  'DispImage09toPic27
        PictureBox28.Visible = True  'DispImage10toPic28
        PictureBox29.Visible = True  'DispImage11toPic29
        PictureBox30.Visible = True  'DispImage12toPic30
        PictureBox31.Visible = True  'DispImage13toPic31
    End Sub

    ''' <summary>
    ''' Switches to a 4×4 grid, in the same hide, size and show order as the 3×3 handler, and uses
    ''' the largest set of boxes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' Marks the 4×4 layout for code that reads gstrMode.
        gstrMode = "44"

        PictureBox3.Visible = False  'DispImage06toPic03
        PictureBox4.Visible = False  'DispImage07toPic04
        PictureBox5.Visible = False  'DispImage08toPic05

        PictureBox27.Visible = False  'DispImage09toPic27
        PictureBox28.Visible = False  'DispImage10toPic28
        PictureBox29.Visible = False  'DispImage11toPic29
        PictureBox30.Visible = False  'DispImage12toPic30
        PictureBox31.Visible = False  'DispImage13toPic31
        PictureBox32.Visible = False  'DispImage14toPic32
        PictureBox33.Visible = False  'DispImage15toPic33
        PictureBox34.Visible = False  'DispImage16toPic34
        PictureBox35.Visible = False  'DispImage17toPic35
        PictureBox36.Visible = False  'DispImage18toPic36
        PictureBox37.Visible = False  'DispImage19toPic37
        PictureBox38.Visible = False  'DispImage20toPic38
        PictureBox39.Visible = False  'DispImage21toPic39
        PictureBox40.Visible = False  'DispImage22toPic40
        PictureBox41.Visible = False  'DispImage23toPic41
        PictureBox42.Visible = False  'DispImage24toPic42
        PictureBox43.Visible = False  'DispImage25toPic43
        PictureBox44.Visible = False  'DispImage26toPic44
        PictureBox45.Visible = False  'DispImage27toPic45
        PictureBox46.Visible = False  'DispImage28toPic46
        PictureBox47.Visible = False  'DispImage29toPic47
        PictureBox48.Visible = False  'DispImage30toPic48
        PictureBox49.Visible = False  'DispImage31toPic49
        PictureBox50.Visible = False  'DispImage32toPic50
        PictureBox51.Visible = False  'DispImage33toPic51
        PictureBox52.Visible = False  'DispImage34toPic52
        PictureBox53.Visible = False  'DispImage35toPic53
        PictureBox54.Visible = False  'DispImage36toPic54
        PictureBox55.Visible = False  'DispImage37toPic55
        PictureBox56.Visible = False  'DispImage38toPic56
        PictureBox57.Visible = False  'DispImage39toPic57
        PictureBox58.Visible = False  'DispImage40toPic58


        Dim lineH As Integer
        Dim lineW As Integer

        ' With a form 1000 wide and 800 high, lineW = 840/4 = 210 and lineH = 758/4 = 189.5, which
        ' the Integer assignment rounds to 190.
        lineW = (Me.Width - 160) / 4
        lineH = (Me.Height - 42) / 4

        ' PictureBox1 again gets only the cell size. Row 0 here has PictureBox3, 4 and 5 in
        ' columns 1 to 3.
        PictureBox1.Width = lineW
        PictureBox1.Height = lineH

        With PictureBox3      'DispImage06toPic03
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW
        End With

        With PictureBox4      'DispImage07toPic04
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 2
        End With
        With PictureBox5      'DispImage08toPic05
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 3
        End With

        ' Rows 1 to 3 each hold four boxes in order: 27–30, 31–34 and 35–38, with Left = 146 +
        ' column × lineW.
        With PictureBox27      'DispImage9toPic27
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146
        End With

        With PictureBox28   'DispImage10toPic28
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW
        End With

        With PictureBox29   'DispImage11toPic29
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 2
        End With

        With PictureBox30  'DispImage12toPic30
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 3
        End With
        With PictureBox31  'DispImage13toPic31
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146
        End With

        With PictureBox32  'DispImage14toPic32
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW
        End With
        With PictureBox33  'DispImage15toPic33
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 2
        End With
        With PictureBox34  'DispImage16toPic34
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 3
        End With
        ' The last row sits at Top = 3 + 3 × lineH. With lineH = 190 that is 573, so the grid ends
        ' at 763.
        With PictureBox35  'DispImage17toPic35
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146
        End With
        With PictureBox36  'DispImage18toPic36
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW
        End With
        With PictureBox37  'DispImage19toPic37
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 2
        End With
        With PictureBox38  'DispImage20toPic38
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 3
        End With


        ' Only the 15 boxes placed above are made visible. PictureBox39–58 stay hidden from the
        ' loop at the top of this method.
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox27.Visible = True  'DispImage09toPic27
        PictureBox28.Visible = True  'DispImage10toPic28
        PictureBox29.Visible = True  'DispImage11toPic29
        PictureBox30.Visible = True  'DispImage12toPic30
        PictureBox31.Visible = True  'DispImage13toPic31
        PictureBox32.Visible = True  'DispImage14toPic32
        PictureBox33.Visible = True  'DispImage15toPic33
        PictureBox34.Visible = True  'DispImage16toPic34
        PictureBox35.Visible = True  'DispImage17toPic35
        PictureBox36.Visible = True  'DispImage18toPic36
        PictureBox37.Visible = True  'DispImage19toPic37
        PictureBox38.Visible = True  'DispImage20toPic38


    End Sub

    ''' <summary>
    ''' Switches to a 2×2 grid. It computes the half sizes inline instead of through lineW and
    ''' lineH, and uses only PictureBox3, 4 and 5 beside PictureBox1's cell.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        ' Marks the 2×2 layout for code that reads gstrMode.
        gstrMode = "22"

        PictureBox3.Visible = False  'DispImage06toPic03
        PictureBox4.Visible = False  'DispImage07toPic04
        PictureBox5.Visible = False  'DispImage08toPic05

        PictureBox27.Visible = False  'DispImage09toPic27
        PictureBox28.Visible = False  'DispImage10toPic28
        PictureBox29.Visible = False  'DispImage11toPic29
        PictureBox30.Visible = False  'DispImage12toPic30
        PictureBox31.Visible = False  'DispImage13toPic31
        PictureBox32.Visible = False  'DispImage14toPic32
        PictureBox33.Visible = False  'DispImage15toPic33
        PictureBox34.Visible = False  'DispImage16toPic34
        PictureBox35.Visible = False  'DispImage17toPic35
        PictureBox36.Visible = False  'DispImage18toPic36
        PictureBox37.Visible = False  'DispImage19toPic37
        PictureBox38.Visible = False  'DispImage20toPic38
        PictureBox39.Visible = False  'DispImage21toPic39
        PictureBox40.Visible = False  'DispImage22toPic40
        PictureBox41.Visible = False  'DispImage23toPic41
        PictureBox42.Visible = False  'DispImage24toPic42
        PictureBox43.Visible = False  'DispImage25toPic43
        PictureBox44.Visible = False  'DispImage26toPic44
        PictureBox45.Visible = False  'DispImage27toPic45
        PictureBox46.Visible = False  'DispImage28toPic46
        PictureBox47.Visible = False  'DispImage29toPic47
        PictureBox48.Visible = False  'DispImage30toPic48
        PictureBox49.Visible = False  'DispImage31toPic49
        PictureBox50.Visible = False  'DispImage32toPic50
        PictureBox51.Visible = False  'DispImage33toPic51
        PictureBox52.Visible = False  'DispImage34toPic52
        PictureBox53.Visible = False  'DispImage35toPic53
        PictureBox54.Visible = False  'DispImage36toPic54
        PictureBox55.Visible = False  'DispImage37toPic55
        PictureBox56.Visible = False  'DispImage38toPic56
        PictureBox57.Visible = False  'DispImage39toPic57
        PictureBox58.Visible = False  'DispImage40toPic58

        ' With a form 1000 wide and 800 high, each cell is 420 wide, and 758/2 = 379 high.
        PictureBox1.Width = (Me.Width - 160) / 2
        PictureBox1.Height = (Me.Height - 42) / 2

        ' PictureBox3 takes the top-right cell. PictureBox4 and PictureBox5 take the bottom-left
        ' and bottom-right cells below.
        With PictureBox3      'DispImage06toPic03
            .Width = (Me.Width - 160) / 2
            .Height = (Me.Height - 42) / 2
            .Top = 3
            .Left = 146 + (Me.Width - 160) / 2
        End With

        With PictureBox4      'DispImage07toPic04
            .Width = (Me.Width - 160) / 2
            .Height = (Me.Height - 42) / 2
            .Top = 3 + (Me.Height - 42) / 2
            .Left = 146
        End With
        With PictureBox5      'DispImage08toPic05
            .Width = (Me.Width - 160) / 2
            .Height = (Me.Height - 42) / 2
            .Top = 3 + (Me.Height - 42) / 2
            .Left = 146 + (Me.Width - 160) / 2
        End With

        ' PictureBox27–58 were hidden above and stay hidden in this layout.
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : 指定ファイルをピクチャーボックスにコピー
    '-------------------------------------------------------------------------
    Public Sub DispOneImagePic6(ByVal pfileName As String)

        Dim strFile As String

        strFile = pfileName

        ' An empty path leaves PictureBox6 and its current image unchanged.
        If Len(strFile) = 0 Then Return

        ' AutoSize makes PictureBox6 take the image's own pixel size, and DispPic6toPic3 later
        ' reads that size as the source dimensions when it computes the fit ratio.
        PictureBox6.SizeMode = PictureBoxSizeMode.AutoSize
        ' A missing or unreadable file throws from ReadAllBytes, and nothing here catches it. The
        ' image keeps the memory stream, which GDI+ needs for the image's lifetime.
        Dim Fs As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(strFile))
        PictureBox6.Image = System.Drawing.Image.FromStream(Fs)

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : 指定ファイルをピクチャーボックスにコピー
    '-------------------------------------------------------------------------
    Public Sub DispOneImagePic7(ByVal pfileName As String)

        Dim strFile As String

        strFile = pfileName

        ' An empty path leaves PictureBox7 as it was. A missing file throws from ReadAllBytes, as
        ' in the Pic6 loader.
        If Len(strFile) = 0 Then Return

        ' With AutoSize, PictureBox7's Width and Height become the image size that DispPic7toPic4
        ' scales from.
        PictureBox7.SizeMode = PictureBoxSizeMode.AutoSize
        Dim Fs As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(strFile))
        ' The MemoryStream stays referenced by the image, so it is not closed here.
        PictureBox7.Image = System.Drawing.Image.FromStream(Fs)

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : 指定ファイルをピクチャーボックスにコピー
    '-------------------------------------------------------------------------
    Public Sub DispOneImagePic8(ByVal pfileName As String)

        Dim strFile As String

        strFile = pfileName

        ' An empty path leaves PictureBox8 and its image unchanged.
        If Len(strFile) = 0 Then Return

        ' With AutoSize, PictureBox8's size matches the loaded image, which DispPic8toPic5 depends
        ' on for its ratio.
        PictureBox8.SizeMode = PictureBoxSizeMode.AutoSize
        Dim Fs As New System.IO.MemoryStream(System.IO.File.ReadAllBytes(strFile))
        PictureBox8.Image = System.Drawing.Image.FromStream(Fs)

    End Sub
    '-------------------------------------------------------------------------
    ' 機能  :前処理(pic6 → pic3 クリア）
    ' 返り値:なし
    ' 備考　:
    '   2014/05/04 ADD
    '-------------------------------------------------------------------------
    Sub DispPic6toPic3(ByVal pstrPathFile As String)

        ' Renders PictureBox6's image into PictureBox3, scaled to fit while keeping its aspect
        ' ratio, and saves the scale in gsngRatioP3 for the PictureBox3 mouse handlers. The
        ' pstrPathFile argument is not read here.
        Dim grphKeep As Graphics
        Dim widthOrg As Long
        Dim heightOrg As Long
        Dim width As Long
        Dim height As Long

        Dim ratioWidth As Single
        Dim ratioHeight As Single
        Dim ratioTemp As Single
        Dim strMoji() As String

        With PictureBox6
            ' Without a source image there is nothing to scale, so PictureBox3 and gsngRatioP3
            ' keep their earlier values.
            If .Image Is Nothing Then
                Return
            End If
        End With
        ' Pic03・Pic06の大きさを取得　変更 20150131
        widthOrg = PictureBox3.Width
        ' The target size is whatever the last grid layout gave PictureBox3, so this must be
        ' called again after a layout change, or the ratio will not match the box.
        heightOrg = PictureBox3.Height
        width = PictureBox6.Width
        height = PictureBox6.Height

        ' Each ratio is target over source along one axis. With PictureBox3 at 280×253 and a
        ' 1600×1200 image, ratioWidth = 0.175 and ratioHeight ≈ 0.211.
        ratioWidth = CSng(widthOrg) / CSng(width)
        ratioHeight = CSng(heightOrg) / CSng(height)

        ' This keeps the smaller of the two ratios, so the whole image fits. In the example 0.175
        ' is kept, and the image draws as 280×210, leaving a strip at the bottom.
        ratioTemp = ratioWidth
        If ratioWidth >= ratioHeight Then
            ratioTemp = ratioHeight
        End If

        ' The mouse handlers divide cursor coordinates by this value. A click at X = 140 maps to
        ' 140 / 0.175 = 800 in the source image.
        gsngRatioP3 = ratioTemp

        With PictureBox3
            ' The new bitmap below matches the box's size, so StretchImage shows it at 1:1 until
            ' the box is resized.
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' A fresh bitmap is created on every call, so earlier drawings on PictureBox3 are
            ' discarded.
            .Image = New Bitmap(.Width, .Height)
            grphKeep = Graphics.FromImage(.Image)
            With grphKeep
                ' BackColor here is the form's, not PictureBox3's, because it has no leading dot
                ' inside the With block. The strip the scaled image does not cover shows that
                ' color.
                .Clear(BackColor)
                .ResetTransform()
            End With
            ' After ScaleTransform, every coordinate and size given to the drawing calls is in
            ' source-image pixels and is multiplied by ratioTemp.
            grphKeep.ScaleTransform(ratioTemp, ratioTemp)
            ' The image is drawn at its full source size from the origin, and the transform
            ' shrinks or enlarges it into the top-left of the bitmap.
            grphKeep.DrawImage(PictureBox6.Image, 0, 0, PictureBox6.Width, PictureBox6.Height)

            .Refresh()

            ' Only elements 1 and 2 of this array are used.
            ReDim strMoji(10)

            ' The two text lines are drawn only when gstrLicense equals "00". Both use the same
            ' text.
            If gstrLicense = "00" Then
                strMoji(1) = "評価版です。"
                strMoji(2) = "評価版です。"
                ' The 30-point size is also scaled by the transform, so with ratioTemp = 0.175 the
                ' text shows at about 5 points.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' The positions are given in source pixels around the source image's center, 50
                ' above and 50 below. After scaling they land near the center of the drawn
                ' preview.
                grphKeep.DrawString(strMoji(1), .Font, Brushes.GreenYellow, (PictureBox6.Width / 2) - 50, (PictureBox6.Height / 2) - 50)
                grphKeep.DrawString(strMoji(2), .Font, Brushes.GreenYellow, (PictureBox6.Width / 2) - 50, (PictureBox6.Height / 2) + 50)
                ' The text is drawn after the Refresh above, and the Image is then assigned back
                ' to the box.
                .Image = .Image
            End If
            ' Only the Graphics is disposed. The bitmap stays as PictureBox3's image.
            grphKeep.Dispose()

        End With

    End Sub
    '-------------------------------------------------------------------------
    ' 機能  :前処理(pic7 → pic4 クリア）
    ' 返り値:なし
    ' 備考　:
    '   2014/05/04 ADD
    '-------------------------------------------------------------------------
    Sub DispPic7toPic4(ByVal pstrPathFile As String)

        Dim grphKeep As Graphics
        Dim widthOrg As Long
        Dim heightOrg As Long
        Dim width As Long
        Dim height As Long

        Dim ratioWidth As Single
        Dim ratioHeight As Single
        Dim ratioTemp As Single
        Dim strMoji() As String

        ' Same as DispPic6toPic3, but for PictureBox7 into PictureBox4, with the ratio saved in
        ' gsngRatioP4. Without an image in PictureBox7, nothing changes.
        With PictureBox7
            If .Image Is Nothing Then
                Return
            End If
        End With
        ' Pic04・Pic07の大きさを取得　変更 20150131
        widthOrg = PictureBox4.Width
        heightOrg = PictureBox4.Height
        width = PictureBox7.Width
        height = PictureBox7.Height

        ' Example for the 4×4 layout: PictureBox4 at 210×190 and an 800×600 image give 0.2625 and
        ' ≈0.3167. The smaller, 0.2625, is used, and the image draws as 210×157.5.
        ratioWidth = CSng(widthOrg) / CSng(width)
        ratioHeight = CSng(heightOrg) / CSng(height)

        ratioTemp = ratioWidth
        If ratioWidth >= ratioHeight Then
            ratioTemp = ratioHeight
        End If

        ' The PictureBox4 MouseDown and MouseUp handlers divide by this value. It stays stale if
        ' the grid changes and this is not rerun.
        gsngRatioP4 = ratioTemp

        With PictureBox4
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            grphKeep = Graphics.FromImage(.Image)
            With grphKeep
                .Clear(BackColor)
                .ResetTransform()
            End With
            grphKeep.ScaleTransform(ratioTemp, ratioTemp)
            ' The image is drawn at source size through the scale transform. The margin it leaves
            ' is cleared to the form's BackColor.
            grphKeep.DrawImage(PictureBox7.Image, 0, 0, PictureBox7.Width, PictureBox7.Height)

            .Refresh()

            ReDim strMoji(10)

            If gstrLicense = "00" Then
                strMoji(1) = "評価版です。"
                strMoji(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' The text is placed in source coordinates relative to PictureBox7's size, so it
                ' scales with the image.
                grphKeep.DrawString(strMoji(1), .Font, Brushes.GreenYellow, (PictureBox7.Width / 2) - 50, (PictureBox7.Height / 2) - 50)
                grphKeep.DrawString(strMoji(2), .Font, Brushes.GreenYellow, (PictureBox7.Width / 2) - 50, (PictureBox7.Height / 2) + 50)
                .Image = .Image
            End If
            grphKeep.Dispose()

        End With

    End Sub
    '-------------------------------------------------------------------------
    ' 機能  :前処理(pic8 → pic5 クリア）
    ' 返り値:なし
    ' 備考　:
    '   2014/05/04 ADD
    '-------------------------------------------------------------------------
    Sub DispPic8toPic5(ByVal pstrPathFile As String)

        Dim grphKeep As Graphics
        Dim widthOrg As Long
        Dim heightOrg As Long
        Dim width As Long
        Dim height As Long

        Dim ratioWidth As Single
        Dim ratioHeight As Single
        Dim ratioTemp As Single
        Dim strMoji() As String

        With PictureBox8
            If .Image Is Nothing Then
                Return
            End If
        End With
        ' Pic05・Pic08の大きさを取得　変更 20150131
        widthOrg = PictureBox5.Width
        heightOrg = PictureBox5.Height
        width = PictureBox8.Width
        height = PictureBox8.Height

        ' Same fit calculation for PictureBox8 into PictureBox5. A target 420×379 and a source
        ' 420×379 give a ratio of 1, so the image draws unscaled.
        ratioWidth = CSng(widthOrg) / CSng(width)
        ratioHeight = CSng(heightOrg) / CSng(height)

        ratioTemp = ratioWidth
        If ratioWidth >= ratioHeight Then
            ratioTemp = ratioHeight
        End If

        ' The ratio the PictureBox5 mouse handlers divide by.
        gsngRatioP5 = ratioTemp

        With PictureBox5
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Image = New Bitmap(.Width, .Height)
            grphKeep = Graphics.FromImage(.Image)
            With grphKeep
                .Clear(BackColor)
                .ResetTransform()
            End With
            ' ResetTransform before ScaleTransform keeps the scale at exactly ratioTemp on the new
            ' Graphics.
            grphKeep.ScaleTransform(ratioTemp, ratioTemp)
            grphKeep.DrawImage(PictureBox8.Image, 0, 0, PictureBox8.Width, PictureBox8.Height)

            .Refresh()

            ReDim strMoji(10)

            If gstrLicense = "00" Then
                strMoji(1) = "評価版です。"
                strMoji(2) = "評価版です。"
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' The license text uses the same offsets as the other two previews, measured from
                ' PictureBox8's center.
                grphKeep.DrawString(strMoji(1), .Font, Brushes.GreenYellow, (PictureBox8.Width / 2) - 50, (PictureBox8.Height / 2) - 50)
                grphKeep.DrawString(strMoji(2), .Font, Brushes.GreenYellow, (PictureBox8.Width / 2) - 50, (PictureBox8.Height / 2) + 50)
                .Image = .Image
            End If
            grphKeep.Dispose()

        End With

    End Sub
    '-------------------------------------------------------------------------
    ' 機能   : Pic03(VSNET)のマウスダウンにより、座標がここに来る。
    ' 備考　:
    '   2014/05/04 共通化のため修正
    '-------------------------------------------------------------------------
    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown

        ' Both the preview and its source must hold an image, since the ratio and the source are
        ' only meaningful after DispPic6toPic3 has run.
        With PictureBox3
            If .Image Is Nothing Then
                Return
            End If
        End With
        With PictureBox6
            If .Image Is Nothing Then
                Return
            End If
        End With

        ' A right press does nothing here. The right button's action happens on MouseUp.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' With RadioButton1, 14 or 15 checked, a click sends the whole source image to
        ' DispPic6toPic9 with "ALL", "R90" or "L90". Any other choice starts a drag selection.
        If RadioButton1.Checked = True Then
            DispPic6toPic9("ALL")
        ElseIf RadioButton14.Checked Then
            DispPic6toPic9("R90")
        ElseIf RadioButton15.Checked Then
            DispPic6toPic9("L90")
        Else
            ' The start point is stored in source pixels and rounded to Integer. With gsngRatioP3
            ' = 0.175, e.X = 35 becomes 200.
            gintXposStart = e.X / gsngRatioP3
            gintYposStart = e.Y / gsngRatioP3
            ' The unscaled preview position is kept separately, so MouseMove can draw the rubber
            ' band in the box's own pixels.
            gintDspXposStart = e.X
            gintDspYposStart = e.Y
        End If


    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic03のマウスムーブにより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove

        Dim objPen As Pen
        Dim objGraphic As Graphics
        Dim objWidth As Integer

        ' Shows the drag rectangle only while the left button is held and none of the whole-image
        ' radio choices is checked.
        With PictureBox3
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox6
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' The whole-image modes use a single click, so movement is ignored.
        If RadioButton1.Checked = True Then
            Exit Sub
        ElseIf RadioButton14.Checked Then
            Exit Sub
        ElseIf RadioButton15.Checked Then
            Exit Sub
        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The rectangle is drawn on the control's surface, not on its Image, so the bitmap
                ' is never changed by the drag.
                objGraphic = PictureBox3.CreateGraphics
                objPen = New Pen(Color.Magenta, 3)
                objPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                ' Refresh repaints the box from its Image first, which erases the rectangle drawn
                ' on the previous move.
                PictureBox3.Refresh()

                ' The 3:4 height is computed from the horizontal drag. Dragging from X = 100 to
                ' 180 gives 80 × 3 / 4 = 60.
                objWidth = (e.X - gintDspXposStart) * 3 / 4
                ' RadioButton2 follows the cursor freely, RadioButton16 forces a square using the
                ' horizontal extent, and RadioButton17 uses the 3:4 height. If none is checked,
                ' nothing is drawn.
                If RadioButton2.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
                ElseIf RadioButton16.Checked = True Then
                    ' Both sides use e.X - start, so dragging from X = 100 to 180 draws 80×80,
                    ' whatever the vertical position.
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
                ElseIf RadioButton17.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, objWidth)
                End If

                ' The pen and the Graphics are created on every move event, so both are released
                ' here.
                objGraphic.Dispose()
                objPen.Dispose()
            End If
        End If

    End Sub
    '-------------------------------------------------------------------------
    ' 機能   : Pic03のマウスアップより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp

        With PictureBox3
            If .Image Is Nothing Then
                Return
            End If
        End With
        With PictureBox6
            If .Image Is Nothing Then
                Return
            End If
        End With

        ' A right release first calls DrawPrintImage and then CopyFilesTotempimage, both with the
        ' "Pic03" tag, and skips the selection logic.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic03")
            CopyFilesTotempimage("Pic03")
            Exit Sub
        End If

        ' In the whole-image modes, PictureBox9 is hidden on release unless CheckBox2 is checked.
        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton14.Checked Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton15.Checked Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        Else
            ' The end point is converted to source pixels by the same ratio as the start, so the
            ' pair passed on describes a region of PictureBox6's image.
            gintXposEnd = e.X / gsngRatioP3
            gintYposEnd = e.Y / gsngRatioP3
            ' DrawSquerePrintImage reads the start and end globals set by this drag, so MouseDown
            ' must have run on a preview for them to be current.
            DrawSquerePrintImage("Pic03")
        End If

    End Sub
    '-------------------------------------------------------------------------
    ' 機能   : Pic03のマウスホイールムーブにより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox3_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseWheel

        ' A positive Delta, scrolling up, clicks Button3. Zero or a negative Delta clicks Button4.
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic04(VSNET)のマウスダウンにより、座標がここに来る。
    ' 備考　:
    '   2014/05/04 共通化のため修正
    '-------------------------------------------------------------------------
    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown

        ' The PictureBox4 handlers mirror the PictureBox3 ones, with PictureBox7 as the source and
        ' gsngRatioP4 as the scale.
        With PictureBox4
            If .Image Is Nothing Then
                Return
            End If
        End With
        With PictureBox7
            If .Image Is Nothing Then
                Return
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' The whole-image modes pass PictureBox7's image to DispPic7toPic9.
        If RadioButton1.Checked = True Then
            DispPic7toPic9("ALL")
        ElseIf RadioButton14.Checked Then
            DispPic7toPic9("R90")
        ElseIf RadioButton15.Checked Then
            DispPic7toPic9("L90")
        Else
            ' With gsngRatioP4 = 0.2625, a press at e.X = 105 is stored as a source X of 400.
            gintXposStart = e.X / gsngRatioP4
            gintYposStart = e.Y / gsngRatioP4
            gintDspXposStart = e.X
            gintDspYposStart = e.Y
        End If


    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic04のマウスムーブにより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove

        Dim objPen As Pen
        Dim objGraphic As Graphics
        Dim objWidth As Integer

        With PictureBox4
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox7
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        If RadioButton1.Checked = True Then
            Exit Sub
        ElseIf RadioButton14.Checked Then
            Exit Sub
        ElseIf RadioButton15.Checked Then
            Exit Sub
        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The rubber band is drawn through CreateGraphics and erased by the Refresh below
                ' on each move.
                objGraphic = PictureBox4.CreateGraphics
                objPen = New Pen(Color.Magenta, 3)
                objPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                PictureBox4.Refresh()

                ' A drag from X = 40 to X = 120 gives a width of 80, a square of 80 or a 3:4
                ' height of 60, according to the radio choice.
                objWidth = (e.X - gintDspXposStart) * 3 / 4
                If RadioButton2.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
                ElseIf RadioButton16.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
                ElseIf RadioButton17.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, objWidth)
                End If

                objGraphic.Dispose()
                objPen.Dispose()
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic04のマウスアップより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp

        With PictureBox4
            If .Image Is Nothing Then
                Return
            End If
        End With
        With PictureBox7
            If .Image Is Nothing Then
                Return
            End If
        End With

        ' The "Pic04" tag tells DrawPrintImage and CopyFilesTotempimage which preview was used.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic04")
            CopyFilesTotempimage("Pic04")
            Exit Sub
        End If

        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton14.Checked Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton15.Checked Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        Else
            ' The start and end globals are shared by all three previews. The values passed on are
            ' the ones from the last MouseDown.
            gintXposEnd = e.X / gsngRatioP4
            gintYposEnd = e.Y / gsngRatioP4
            DrawSquerePrintImage("Pic04")
        End If

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic04のマウスホイールムーブにより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox4_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseWheel

        ' Wheel input is forwarded exactly as on PictureBox3.
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic05(VSNET)のマウスダウンにより、座標がここに来る。
    ' 備考　:
    '   2014/05/04 共通化のため修正
    '-------------------------------------------------------------------------
    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown

        ' The PictureBox5 handlers pair it with PictureBox8 and gsngRatioP5.
        With PictureBox5
            If .Image Is Nothing Then
                Return
            End If
        End With
        With PictureBox8
            If .Image Is Nothing Then
                Return
            End If
        End With


        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' The whole-image modes pass PictureBox8's image to DispPic8toPic9.
        If RadioButton1.Checked = True Then
            DispPic8toPic9("ALL")
        ElseIf RadioButton14.Checked Then
            DispPic8toPic9("R90")
        ElseIf RadioButton15.Checked Then
            DispPic8toPic9("L90")
        Else
            ' At a ratio of 1, as when the source and preview sizes match, the stored start equals
            ' the cursor position.
            gintXposStart = e.X / gsngRatioP5
            gintYposStart = e.Y / gsngRatioP5
            gintDspXposStart = e.X
            gintDspYposStart = e.Y
        End If

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic05のマウスムーブにより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove

        Dim objPen As Pen
        Dim objGraphic As Graphics
        Dim objWidth As Integer

        With PictureBox5
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox8
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With


        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        If RadioButton1.Checked = True Then
            Exit Sub
        ElseIf RadioButton14.Checked Then
            Exit Sub
        ElseIf RadioButton15.Checked Then
            Exit Sub
        Else

            If e.Button = Windows.Forms.MouseButtons.Left Then
                objGraphic = PictureBox5.CreateGraphics
                objPen = New Pen(Color.Magenta, 3)
                objPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                PictureBox5.Refresh()

                ' The integer expression rounds when assigned: a 50-pixel drag gives 37.5, which
                ' rounds to 38.
                objWidth = (e.X - gintDspXposStart) * 3 / 4
                If RadioButton2.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
                ElseIf RadioButton16.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
                ElseIf RadioButton17.Checked = True Then
                    objGraphic.DrawRectangle(objPen, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, objWidth)
                End If

                objGraphic.Dispose()
                objPen.Dispose()
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic05のマウスアップより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp

        With PictureBox5
            If .Image Is Nothing Then
                Return
            End If
        End With
        With PictureBox8
            If .Image Is Nothing Then
                Return
            End If
        End With

        ' A right release runs the print-image and copy steps with the "Pic05" tag.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic05")
            CopyFilesTotempimage("Pic05")
            Exit Sub
        End If

        If RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton14.Checked Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        ElseIf RadioButton15.Checked Then
            If CheckBox2.Checked = False Then
                PictureBox9.Visible = False
            End If
        Else
            ' The end point is scaled by gsngRatioP5 before DrawSquerePrintImage reads it.
            gintXposEnd = e.X / gsngRatioP5
            gintYposEnd = e.Y / gsngRatioP5
            DrawSquerePrintImage("Pic05")
        End If


    End Sub

    '-------------------------------------------------------------------------
    ' 機能   : Pic05のマウスホイールムーブにより座標がここに来る
    '-------------------------------------------------------------------------
    Private Sub PictureBox5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseWheel

        ' A positive Delta clicks Button3, and anything else clicks Button4, as on the other
        ' previews.
        If e.Delta > 0 Then
            Button3.PerformClick()
        Else
            Button4.PerformClick()
        End If

    End Sub

End Class
