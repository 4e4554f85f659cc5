' Crops a dragged rectangle out of one of the photo boxes into the first free box among
' PictureBox18 to PictureBox25. It also shrinks every photo in the album folder to a chosen 4:3
' size, saving each one as a JPEG in the resizeimage work folder, and can copy that folder's files
' to a place the user picks. Shrinking passes through three steps: Button18_Click loads each file
' into PictureBox2, DispPic2toPic26 scales it into PictureBox26, and then saves it. The members
' share form-level state: the drag coordinates gintXposStart, gintYposStart, gintXposEnd and
' gintYposEnd, the album path gstrOrigPath, and the scale ratio gsngRatioP1, which DispPic2toPic26
' overwrites. The order of calls matters: PictureBox26 must be sized before DispPic2toPic26 runs,
' and Button18 must fill the work folder before Button20 has anything to copy.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RadioButton4 to RadioButton10, together with RadioButton3, choose the output size in
    ''' Button18_Click; each maps to a fixed 4:3 width and height pair, from 1600x1200 down to
    ''' 160x120.
    ''' </summary>
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' PictureBox59 to PictureBox90 are the sources DrawSquerePrintImage uses for the keys Pic27 to
    ''' Pic58, in order, so Pic27 reads PictureBox59 and Pic58 reads PictureBox90.
    ''' </summary>
    Friend WithEvents PictureBox59 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox60 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox61 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox62 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox63 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox64 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox65 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox66 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox67 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox68 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox69 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox70 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox71 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox72 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox73 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox74 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox75 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox76 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox77 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox78 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox79 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox80 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox81 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox82 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox83 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox84 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox85 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox86 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox87 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox88 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox89 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox90 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ListView2 gets its details view and its single column from OnInisetLV02.
    ''' </summary>
    Friend WithEvents ListView2 As System.Windows.Forms.ListView

#Region "写真編集1 写真イメージを縮小する!!!"

    ''' <summary>
    ''' Copies the rectangle given by the shared drag coordinates from the source box chosen by
    ''' pstrPicNo into the first empty box among PictureBox18 to PictureBox25, then calls that box's
    ''' own follow-up display routine. Pic01 maps to PictureBox2, Pic03 to Pic05 map to PictureBox6
    ''' to PictureBox8, and Pic27 to Pic58 map to PictureBox59 to PictureBox90.
    ''' </summary>
    Sub DrawSquerePrintImage(ByVal pstrPicNo As String)
        Dim mgraG10 As Graphics
        Dim mintH, mintW, mintHeight As Integer
        Dim mintXY(4) As Integer
        Dim mbmpB8 As Bitmap
        Dim mrecDest As Rectangle

        ' PictureBox2 is the default source, so a key the Select Case doesn't list still crops
        ' from PictureBox2, and an empty PictureBox2 ends the method even when a different box was
        ' asked for.
        If PictureBox2.Image Is Nothing Then
            Exit Sub
        Else
            mintW = PictureBox2.Width
            mintH = PictureBox2.Height
            mbmpB8 = New Bitmap(PictureBox2.Image)
        End If

        ' Each case replaces the default bitmap with a copy of its own box's image; an empty
        ' chosen box ends the method without a message.
        Select Case pstrPicNo
            Case "Pic01"
                If PictureBox2.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox2.Width
                    mintH = PictureBox2.Height
                    mbmpB8 = New Bitmap(PictureBox2.Image)
                End If

            Case "Pic03"
                If PictureBox6.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox6.Width
                    mintH = PictureBox6.Height
                    mbmpB8 = New Bitmap(PictureBox6.Image)
                End If
            Case "Pic04"
                If PictureBox7.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox7.Width
                    mintH = PictureBox7.Height
                    mbmpB8 = New Bitmap(PictureBox7.Image)
                End If
            Case "Pic05"
                If PictureBox8.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox8.Width
                    mintH = PictureBox8.Height
                    mbmpB8 = New Bitmap(PictureBox8.Image)
                End If
            Case "Pic27"
                If PictureBox59.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox59.Width
                    mintH = PictureBox59.Height
                    mbmpB8 = New Bitmap(PictureBox59.Image)
                End If
            Case "Pic28"
                If PictureBox60.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox60.Width
                    mintH = PictureBox60.Height
                    mbmpB8 = New Bitmap(PictureBox60.Image)
                End If
            Case "Pic29"
                If PictureBox61.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox61.Width
                    mintH = PictureBox61.Height
                    mbmpB8 = New Bitmap(PictureBox61.Image)
                End If
            Case "Pic30"
                If PictureBox62.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox62.Width
                    mintH = PictureBox62.Height
                    mbmpB8 = New Bitmap(PictureBox62.Image)
                End If
            Case "Pic31"
                If PictureBox63.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox63.Width
                    mintH = PictureBox63.Height
                    mbmpB8 = New Bitmap(PictureBox63.Image)
                End If
            Case "Pic32"
                If PictureBox64.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox64.Width
                    mintH = PictureBox64.Height
                    mbmpB8 = New Bitmap(PictureBox64.Image)
                End If
            Case "Pic33"
                If PictureBox65.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox65.Width
                    mintH = PictureBox65.Height
                    mbmpB8 = New Bitmap(PictureBox65.Image)
                End If
            Case "Pic34"
                If PictureBox66.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox66.Width
                    mintH = PictureBox66.Height
                    mbmpB8 = New Bitmap(PictureBox66.Image)
                End If
            Case "Pic35"
                If PictureBox67.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox67.Width
                    mintH = PictureBox67.Height
                    mbmpB8 = New Bitmap(PictureBox67.Image)
                End If
            Case "Pic36"
                If PictureBox68.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox68.Width
                    mintH = PictureBox68.Height
                    mbmpB8 = New Bitmap(PictureBox68.Image)
                End If
            Case "Pic37"
                If PictureBox69.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox69.Width
                    mintH = PictureBox69.Height
                    mbmpB8 = New Bitmap(PictureBox69.Image)
                End If
            Case "Pic38"
                If PictureBox70.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox70.Width
                    mintH = PictureBox70.Height
                    mbmpB8 = New Bitmap(PictureBox70.Image)
                End If
            Case "Pic39"
                If PictureBox71.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox71.Width
                    mintH = PictureBox71.Height
                    mbmpB8 = New Bitmap(PictureBox71.Image)
                End If
            Case "Pic40"
                If PictureBox72.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox72.Width
                    mintH = PictureBox72.Height
                    mbmpB8 = New Bitmap(PictureBox72.Image)
                End If
            Case "Pic41"
                If PictureBox73.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox73.Width
                    mintH = PictureBox73.Height
                    mbmpB8 = New Bitmap(PictureBox73.Image)
                End If
            Case "Pic42"
                If PictureBox74.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox74.Width
                    mintH = PictureBox74.Height
                    mbmpB8 = New Bitmap(PictureBox74.Image)
                End If
            Case "Pic43"
                If PictureBox75.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox75.Width
                    mintH = PictureBox75.Height
                    mbmpB8 = New Bitmap(PictureBox75.Image)
                End If
            Case "Pic44"
                If PictureBox76.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox76.Width
                    mintH = PictureBox76.Height
                    mbmpB8 = New Bitmap(PictureBox76.Image)
                End If
            Case "Pic45"
                If PictureBox77.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox77.Width
                    mintH = PictureBox77.Height
                    mbmpB8 = New Bitmap(PictureBox77.Image)
                End If
            Case "Pic46"
                If PictureBox78.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox78.Width
                    mintH = PictureBox78.Height
                    mbmpB8 = New Bitmap(PictureBox78.Image)
                End If
            Case "Pic47"
                If PictureBox79.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox79.Width
                    mintH = PictureBox79.Height
                    mbmpB8 = New Bitmap(PictureBox79.Image)
                End If
            Case "Pic48"
                If PictureBox80.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox80.Width
                    mintH = PictureBox80.Height
                    mbmpB8 = New Bitmap(PictureBox80.Image)
                End If
            Case "Pic49"
                If PictureBox81.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox81.Width
                    mintH = PictureBox81.Height
                    mbmpB8 = New Bitmap(PictureBox81.Image)
                End If
            Case "Pic50"
                If PictureBox82.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox82.Width
                    mintH = PictureBox82.Height
                    mbmpB8 = New Bitmap(PictureBox82.Image)
                End If
            Case "Pic51"
                If PictureBox83.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox83.Width
                    mintH = PictureBox83.Height
                    mbmpB8 = New Bitmap(PictureBox83.Image)
                End If
            Case "Pic52"
                If PictureBox84.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox84.Width
                    mintH = PictureBox84.Height
                    mbmpB8 = New Bitmap(PictureBox84.Image)
                End If
            Case "Pic53"
                If PictureBox85.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox85.Width
                    mintH = PictureBox85.Height
                    mbmpB8 = New Bitmap(PictureBox85.Image)
                End If
            Case "Pic54"
                If PictureBox86.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox86.Width
                    mintH = PictureBox86.Height
                    mbmpB8 = New Bitmap(PictureBox86.Image)
                End If
            Case "Pic55"
                If PictureBox87.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox87.Width
                    mintH = PictureBox87.Height
                    mbmpB8 = New Bitmap(PictureBox87.Image)
                End If
            Case "Pic56"
                If PictureBox88.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox88.Width
                    mintH = PictureBox88.Height
                    mbmpB8 = New Bitmap(PictureBox88.Image)
                End If
            Case "Pic57"
                If PictureBox89.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox89.Width
                    mintH = PictureBox89.Height
                    mbmpB8 = New Bitmap(PictureBox89.Image)
                End If
            Case "Pic58"
                If PictureBox90.Image Is Nothing Then
                    Exit Sub
                Else
                    mintW = PictureBox90.Width
                    mintH = PictureBox90.Height
                    mbmpB8 = New Bitmap(PictureBox90.Image)
                End If
        End Select

        ' Both extents are tested as absolute values before the direction test below, so a drag
        ' shorter than 20 pixels is reported as too small whichever way it went; for example, a
        ' start X of 100 and an end X of 115 gives 15 and is rejected.
        If Math.Abs(gintXposEnd - gintXposStart) < 20 Then
            MsgBox("範囲指定が小さいです。")
            Exit Sub
        End If
        If Math.Abs(gintYposEnd - gintYposStart) < 20 Then
            MsgBox("範囲指定が小さいです。")
            Exit Sub
        End If

        ' Index 0 of mintXY is not used; slots 1 to 4 hold left, top, right and bottom in that
        ' order.
        mintXY(1) = gintXposStart
        mintXY(2) = gintYposStart
        mintXY(3) = gintXposEnd
        mintXY(4) = gintYposEnd

        ' Once both direction checks pass, the width mintXY(3) - mintXY(1) and the dragged height
        ' are each at least 20 and positive.
        If gintXposStart > gintXposEnd Then
            MsgBox("左上から右下に範囲指定して下さい")
            Exit Sub
        End If
        If gintYposStart > gintYposEnd Then
            MsgBox("左上から右下に範囲指定して下さい")
            Exit Sub
        End If

        ' The crop height follows the drag unless a ratio button is checked: RadioButton16 makes
        ' the height equal to the width, giving a square, and RadioButton17 makes it three
        ' quarters of the width. For a drag 400 wide and 250 tall, the height is 400, 300 or 250
        ' respectively. The Single result is rounded when it is stored in the Integer, so a width
        ' of 401 gives 300.75 and a height of 301. Because the height isn't checked again, the
        ' crop can reach below the dragged area.
        mintHeight = mintXY(4) - mintXY(2)
        If RadioButton16.Checked = True Then
            '横長の写真の場合　4:3
            mintHeight = mintXY(3) - mintXY(1)
        ElseIf RadioButton17.Checked = True Then
            'やや横長の写真の場合　16:9
            mintHeight = (mintXY(3) - mintXY(1)) * 3.0F / 4.0F
        End If

        'CROP
        mrecDest = New Rectangle(mintXY(1), mintXY(2), mintXY(3) - mintXY(1), mintHeight)

        ' The slots are tried in order and the first empty one wins. Each gets a new bitmap
        ' exactly the crop's size, and AutoSize makes the box take that size too. The crop is
        ' drawn at 0,0 from mrecDest, which is read in the source bitmap's pixels.
        If PictureBox18.Image Is Nothing Then
            With PictureBox18
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With

            'PictureBox18表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            ' The source copy and the Graphics are released before the slot's follow-up routine
            ' runs, so that routine only sees the finished crop image.
            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic18toPic10()
        ElseIf PictureBox19.Image Is Nothing Then
            With PictureBox19
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With

            'PictureBox19表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic19toPic11()
        ElseIf PictureBox20.Image Is Nothing Then
            With PictureBox20
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With

            'PictureBox20表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic20toPic12()
        ElseIf PictureBox21.Image Is Nothing Then
            With PictureBox21
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With

            'PictureBox21表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic21toPic13()
        ElseIf PictureBox22.Image Is Nothing Then
            With PictureBox22
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With
            'PictureBox22表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic22toPic14()
        ElseIf PictureBox23.Image Is Nothing Then
            With PictureBox23
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With
            'PictureBox23表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic23toPic15()
        ElseIf PictureBox24.Image Is Nothing Then
            With PictureBox24
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With
            'PictureBox24表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic24toPic16()
        ElseIf PictureBox25.Image Is Nothing Then
            With PictureBox25
                .Width = mintXY(3) - mintXY(1)
                .Height = mintHeight
                .Image = New Bitmap(mintXY(3) - mintXY(1), mintHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                mgraG10 = Graphics.FromImage(.Image)
            End With
            'PictureBox25表示
            mgraG10.DrawImage(mbmpB8, 0, 0, _
                  mrecDest, GraphicsUnit.Pixel)

            mbmpB8.Dispose()
            mgraG10.Dispose()
            DispPic25toPic17()
        Else
            ' All eight slots are full, so the copy goes nowhere.
            mbmpB8.Dispose()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Shrinks every .bmp, .jpg and .png file in gstrOrigPath to the size chosen by the radio
    ''' buttons and writes each result as a numbered JPEG in the resizeimage folder, showing a
    ''' running count in TextBox1. The extension test compares exact strings, so only the all-lower
    ''' and all-upper forms match; files such as .Jpg or .jpeg are skipped.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim strDirectorySMALL As String
        Dim myDirectoryInfo As DirectoryInfo
        Dim fil_info As FileInfo
        Dim fs As MemoryStream
        Dim intResizeNo As Integer
        Dim dtmaxWrite As Date
        Dim strFileAttr(10) As String
        Dim mintWpixel, mintHPixel As Integer

        ' Before any album is loaded there is no folder to shrink.
        If Len(gstrOrigPath) = 0 Then Exit Sub

        ' The radio buttons are tested one after another, so a later checked button would override
        ' an earlier one.
        If RadioButton3.Checked = True Then
            mintWpixel = 1600
            mintHPixel = 1200
        End If
        If RadioButton4.Checked = True Then
            mintWpixel = 1280
            mintHPixel = 960
        End If
        If RadioButton5.Checked = True Then
            mintWpixel = 1024
            mintHPixel = 768
        End If
        If RadioButton6.Checked = True Then
            mintWpixel = 800
            mintHPixel = 600
        End If
        If RadioButton7.Checked = True Then
            mintWpixel = 640
            mintHPixel = 480
        End If
        If RadioButton8.Checked = True Then
            mintWpixel = 400
            mintHPixel = 300
        End If
        If RadioButton9.Checked = True Then
            mintWpixel = 320
            mintHPixel = 240
        End If
        If RadioButton10.Checked = True Then
            mintWpixel = 160
            mintHPixel = 120
        End If

        ' TextBox1's text is saved here and put back after the loop, because the loop writes the
        ' running count into it.
        strFileAttr(1) = TextBox1.Text & ""       '表示No

        ' DispPic2toPic26 reads PictureBox26's Width and Height as its target size, so they are
        ' set once before the loop.
        With PictureBox26
            .Width = mintWpixel
            .Height = mintHPixel
        End With

        ' Output names are appended straight onto this string, so the folder string must end with
        ' a separator; files already in the folder are left in place.
        strDirectorySMALL = ToaFolder("resizeimage")

        Directory.CreateDirectory(strDirectorySMALL)

        ' AutoSize makes PictureBox2's Width and Height follow each loaded image, and
        ' DispPic2toPic26 uses them as the source size.
        With PictureBox2
            .SizeMode = PictureBoxSizeMode.AutoSize
        End With
        ' The loop loads every photo into PictureBox2 and DispPic2toPic26 sets gsngRatioP1, so the
        ' photo shown and its ratio are kept aside and put back after the loop.
        Dim imgShown As Image = PictureBox2.Image
        Dim sngRatioShown As Single = gsngRatioP1
        PictureBox2.Image = Nothing

        ' The counter starts at 1 and grows only for files that match, so the numbers run without
        ' gaps across the files written.
        intResizeNo = 1
        Label2.Text = "縮小枚数"
        myDirectoryInfo = New DirectoryInfo(gstrOrigPath)
        ' Files are handled in the order GetFiles returns them, and that order isn't guaranteed to
        ' be sorted.
        For Each fil_info In myDirectoryInfo.GetFiles()
            Select Case fil_info.Extension
                Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"

                    ' The previous picture is released before the next one loads, so only one
                    ' decoded photo is held at a time besides the one kept aside above.
                    With PictureBox2
                        If Not (.Image Is Nothing) Then
                            .Image.Dispose()
                            .Image = Nothing
                        End If
                    End With

                    ' The date in each output name comes from the file's last-write time, not from
                    ' its name.
                    dtmaxWrite = System.IO.File.GetLastWriteTime(fil_info.FullName)
                    strFileAttr(2) = Format(dtmaxWrite, "yyyyMMdd")

                    ' Reading all the bytes first leaves the file itself unlocked. The
                    ' MemoryStream stays open because an Image created by FromStream needs its
                    ' stream for as long as the image lives.
                    fs = New MemoryStream(File.ReadAllBytes(fil_info.FullName))
                    PictureBox2.Image = System.Drawing.Image.FromStream(fs)

                    ' For example, the twelfth matching file is written as Resize0012_, then its
                    ' eight-digit write date, then .jpg.
                    Call DispPic2toPic26(strDirectorySMALL & "Resize" & _
                                Format(intResizeNo, "0000") & "_" & strFileAttr(2) & ".jpg")

                    intResizeNo = intResizeNo + 1

                    ' TextBox1 shows how many files have been written so far, and DoEvents lets
                    ' the form repaint it while the loop is still running.
                    TextBox1.Text = intResizeNo - 1
                    Application.DoEvents()
            End Select
        Next
        ' The last loaded photo is released, and then the kept photo and its ratio are restored,
        ' so the display returns to how it was before the run.
        PictureBox2.Image?.Dispose()
        PictureBox2.Image = imgShown
        gsngRatioP1 = sngRatioShown

        Label2.Text = "表示No"

        TextBox1.Text = strFileAttr(1)

        MsgBox("縮小変換が完了しました。")

    End Sub
    ''' <summary>
    ''' Scales PictureBox2's image to fit inside PictureBox26's current size, keeping its aspect
    ''' ratio, saves the result as a JPEG at pstrPathFile, and then empties PictureBox26. It also
    ''' leaves the ratio it used in gsngRatioP1.
    ''' </summary>
    Public Sub DispPic2toPic26(ByVal pstrPathFile As String)
        'Pic2⇒Pic26表示 (縮小画像を縮小サイズを指定して表示)
        Dim mgraG14 As Graphics
        Dim mlngH2, mlngW2, mlngH26, mlngW26 As Long
        Dim msngXratio, msngYratio, msngRatio As Single
        Dim strFileAttr(10) As String

        With PictureBox2
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With

        'PictureBox26縮小エリアのサイズ
        mlngW26 = PictureBox26.Width
        mlngH26 = PictureBox26.Height
        'PictureBox2サイズ(AutoSizeなので，イメージのサイズと同じ)
        mlngW2 = PictureBox2.Width
        mlngH2 = PictureBox2.Height

        'それぞれの縮小比
        msngRatio = mlngW26 / mlngW2
        msngYratio = mlngH26 / mlngH2
        '大きさの違いが小さい方を使用
        msngXratio = msngRatio
        ' The smaller ratio is used for both axes so the whole photo fits. For a 3000x4000 photo
        ' going into 800x600, the width ratio is about 0.267 and the height ratio is 0.15, so 0.15
        ' is used: the photo is drawn 450x600 and the right 350 pixels keep the cleared
        ' background. A photo smaller than the target gets a ratio above 1 and is enlarged.
        If msngRatio >= msngYratio Then
            msngXratio = msngYratio
        End If

        ' The ratio outlives this call in gsngRatioP1, which is why Button18_Click saves and
        ' restores that value around its loop.
        gsngRatioP1 = msngXratio

        With PictureBox26
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' The output bitmap always has PictureBox26's full size, so every saved file has
            ' exactly the chosen dimensions whatever the photo's shape.
            .Image = New Bitmap(.Width, .Height)
            mgraG14 = Graphics.FromImage(.Image)

            With mgraG14
                ' Clearing with the form's BackColor fills whatever part of the bitmap the scaled
                ' photo doesn't cover.
                .Clear(BackColor)
                .ResetTransform()
            End With

            ' The transform scales everything drawn afterwards, so drawing the source at its full
            ' control size lands at the scaled size.
            mgraG14.ScaleTransform(msngXratio, msngXratio)
            mgraG14.DrawImage(PictureBox2.Image, 0, 0, PictureBox2.Width, PictureBox2.Height)
            mgraG14.Dispose()
            ' Refresh repaints the box while the image is still present, before it is saved and
            ' dropped.
            .Refresh()
        End With

        With PictureBox26
            If Not .Image Is Nothing Then
                ' ImageFormat.Jpeg writes JPEG data whatever extension pstrPathFile has. Disposing
                ' the image afterwards leaves PictureBox26 empty after every loop turn.
                .Image.Save(pstrPathFile, ImageFormat.Jpeg)
                .Image.Dispose()
                .Image = Nothing
            End If
        End With

    End Sub

    ''' <summary>
    ''' Hands the resizeimage work folder to DeleteFiles, the same folder Button18_Click fills and
    ''' Button20_Click copies from.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Call DeleteFiles(ToaFolder("resizeimage"))
    End Sub

    ''' <summary>
    ''' Copies every file in the resizeimage folder into a subfolder under a folder the user picks.
    ''' The subfolder is named from TextBox3, or SMALLIMG when TextBox3 is empty; cancelling the
    ''' dialog copies nothing.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim mstrDirectory As String
        Dim mstrCopySaki As String
        Dim mobj As FileInfo
        Dim sDirectoryINI As String

        sDirectoryINI = "SMALLIMG"

        ' Any text of at least one character, even a space, replaces the default subfolder name.
        If Len(TextBox3.Text & "") >= 1 Then
            sDirectoryINI = TextBox3.Text & ""
        End If

        mstrCopySaki = ""

        'use FolderBrowserDialog here.
        Dim dialog As New FolderBrowserDialog()

        dialog.SelectedPath = "c:\"
        dialog.ShowNewFolderButton = False
        dialog.Description = "下記から写真の保存先フォルダを選択して下さい。" & vbCrLf & vbCrLf _
        & "保存先の下に" & sDirectoryINI & "のフォルダーを作成して保存します。"
        If dialog.ShowDialog() = DialogResult.OK Then
            ' The target is the chosen folder, a separator, the subfolder name and a trailing
            ' separator, so file names can be appended directly; picking D:\Photos with the
            ' default name gives D:\Photos\SMALLIMG\.
            mstrCopySaki = dialog.SelectedPath & IO.Path.DirectorySeparatorChar & sDirectoryINI & IO.Path.DirectorySeparatorChar

            ' CreateDirectory does nothing if the folder already exists, so exporting again into
            ' the same place works.
            Directory.CreateDirectory(mstrCopySaki)

            mstrDirectory = ToaFolder("resizeimage")

            Dim myDirectoryInfo = New DirectoryInfo(mstrDirectory)
            For Each mobj In myDirectoryInfo.GetFiles()
                ' The overwrite flag replaces same-named files in the target, and every file in
                ' the work folder is copied, not only images.
                mobj.CopyTo(mstrCopySaki & mobj.Name, True)
            Next

            MsgBox(mstrCopySaki & "に縮小した写真を保存しました。")
        End If
    End Sub

    ''' <summary>
    ''' Puts ListView2 into details view with a single left-aligned column 600 pixels wide.
    ''' </summary>
    Private Sub OnInisetLV02()
        'ListView2のスタイル設定

        With ListView2
            .View = View.Details ' View.Details
            .Columns.Add("撮影日", 600, HorizontalAlignment.Left)
        End With

    End Sub

    Private Sub ListView2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
