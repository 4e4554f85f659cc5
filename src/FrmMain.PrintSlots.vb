' Copies a picture from one of the form's source picture boxes into the first free print slot
' (PictureBox18 to PictureBox25), shows each filled slot as a scaled thumbnail (PictureBox10 to
' PictureBox17), and lays the slots out on a printed page. DrawPrintImage fills a slot and then
' calls the matching DispPicNNtoPicMM wrapper, which passes the slot and its thumbnail to
' DispPrintToThumb. The PrintPage handler later reads the same slot boxes and uses each box's
' Width and Height as the picture's pixel size. That works because a slot is switched to AutoSize
' when it is filled. The page layout and the watermark depend on the shared gstrPrintKomaCnt and
' gstrLicense values, which are set outside these methods.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slots are filled in the fixed order 18 through 25, and a slot counts as free only while its
    ''' Image is Nothing. If a slot's Image is cleared elsewhere, the next call refills that slot
    ''' before any later one, so printed positions follow slot numbers, not the order of the calls.
    ''' </summary>
    Public Sub DrawPrintImage(ByVal pstrPicNo As String)

        Dim picNew1 As Bitmap
        Dim g As Graphics
        Dim intWidth As Integer
        Dim intHeight As Integer
        Dim ClipRect As Rectangle

        ' This guard runs before the source is chosen, so every call needs PictureBox2 to hold an
        ' image, whatever pstrPicNo names.
        If PictureBox2.Image Is Nothing Then
            Exit Sub
        End If

        ' The copy is sized from the source control's Width and Height, not from its image's own
        ' pixel size.
        With PictureBox2
            intWidth = .Width
            intHeight = .Height
        End With

        ' These values are the fallback: a code that matches no Case below, such as "Pic02" or
        ' "Pic26", copies from PictureBox2.
        picNew1 = New Bitmap(PictureBox2.Image)

        ' "Pic01" maps to PictureBox2, and "Pic03" to "Pic05" map to PictureBox6 to PictureBox8.
        ' From "Pic27" to "Pic58" the box number is the code number plus 32, so "Pic40" reads
        ' PictureBox72. The match is case-sensitive string comparison.
        Select Case pstrPicNo
            Case "Pic01"
                If PictureBox2.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox2
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox2.Image)
            Case "Pic03"
                ' An empty source returns before any slot is touched, so the slots and thumbnails
                ' stay as they were.
                If PictureBox6.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox6
                    intWidth = .Width
                    intHeight = .Height
                End With
                ' New Bitmap(Image) builds a separate bitmap. Disposing picNew1 after the draw
                ' therefore leaves the source box's image in place.
                picNew1 = New Bitmap(PictureBox6.Image)
            Case "Pic04"
                If PictureBox7.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox7
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox7.Image)
            Case "Pic05"
                If PictureBox8.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox8
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox8.Image)
            Case "Pic27"
                If PictureBox59.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox59
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox59.Image)
            Case "Pic28"
                If PictureBox60.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox60
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox60.Image)
            Case "Pic29"
                If PictureBox61.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox61
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox61.Image)
            Case "Pic30"
                If PictureBox62.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox62
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox62.Image)
            Case "Pic31"
                If PictureBox63.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox63
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox63.Image)
            Case "Pic32"
                If PictureBox64.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox64
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox64.Image)
            Case "Pic33"
                If PictureBox65.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox65
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox65.Image)
            Case "Pic34"
                If PictureBox66.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox66
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox66.Image)
            Case "Pic35"
                If PictureBox67.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox67
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox67.Image)
            Case "Pic36"
                If PictureBox68.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox68
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox68.Image)
            Case "Pic37"
                If PictureBox69.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox69
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox69.Image)
            Case "Pic38"
                If PictureBox70.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox70
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox70.Image)
            Case "Pic39"
                If PictureBox71.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox71
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox71.Image)
            Case "Pic40"
                If PictureBox72.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox72
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox72.Image)
            Case "Pic41"
                If PictureBox73.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox73
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox73.Image)
            Case "Pic42"
                If PictureBox74.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox74
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox74.Image)
            Case "Pic43"
                If PictureBox75.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox75
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox75.Image)
            Case "Pic44"
                If PictureBox76.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox76
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox76.Image)
            Case "Pic45"
                If PictureBox77.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox77
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox77.Image)
            Case "Pic46"
                If PictureBox78.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox78
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox78.Image)
            Case "Pic47"
                If PictureBox79.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox79
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox79.Image)
            Case "Pic48"
                If PictureBox80.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox80
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox80.Image)
            Case "Pic49"
                If PictureBox81.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox81
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox81.Image)
            Case "Pic50"
                If PictureBox82.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox82
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox82.Image)
            Case "Pic51"
                If PictureBox83.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox83
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox83.Image)
            Case "Pic52"
                If PictureBox84.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox84
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox84.Image)
            Case "Pic53"
                If PictureBox85.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox85
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox85.Image)
            Case "Pic54"
                If PictureBox86.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox86
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox86.Image)
            Case "Pic55"
                If PictureBox87.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox87
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox87.Image)
            Case "Pic56"
                If PictureBox88.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox88
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox88.Image)
            Case "Pic57"
                If PictureBox89.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox89
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox89.Image)
            Case "Pic58"
                If PictureBox90.Image Is Nothing Then
                    Exit Sub
                End If
                With PictureBox90
                    intWidth = .Width
                    intHeight = .Height
                End With
                picNew1 = New Bitmap(PictureBox90.Image)
        End Select

        ' This is the source rectangle for DrawImage: a block of intWidth by intHeight pixels that
        ' starts at pixel (1,1) of picNew1. For a 300 by 200 source box, it covers source pixels 1
        ' to 300 across and 1 to 200 down.
        ClipRect = New Rectangle(1, 1, intWidth, intHeight)

        ' A chain of checks that each exit early: the first slot whose Image is Nothing takes the
        ' copy, and every later slot is left alone.
        If PictureBox18.Image Is Nothing Then
            With PictureBox18
                ' The slot bitmap gets the source box's size. AutoSize then resizes the slot
                ' control to that bitmap, which is what lets PrintPage and DispPrintToThumb use
                ' the control's Width and Height as the image's size.
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            ' This DrawImage overload places ClipRect's pixels at (0,0) of the slot bitmap without
            ' scaling them.
            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            ' Both objects are disposed once the copy is drawn. The slot keeps only its own
            ' bitmap, which stays alive as the box's Image.
            picNew1.Dispose()
            g.Dispose()
            ' The thumbnail is refreshed only after the slot has its image, because
            ' DispPrintToThumb returns at once for an empty slot.
            Call DispPic18toPic10()

            Exit Sub
        End If

        If PictureBox19.Image Is Nothing Then
            With PictureBox19
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            ' Same pattern for the second slot; each slot calls only its own thumbnail wrapper.
            Call DispPic19toPic11()

            Exit Sub
        End If

        If PictureBox20.Image Is Nothing Then
            With PictureBox20
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            Call DispPic20toPic12()

            Exit Sub
        End If

        If PictureBox21.Image Is Nothing Then
            With PictureBox21
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            ' Fourth slot: in the eight-picture layout it prints in the right column of the second
            ' row.
            Call DispPic21toPic13()

            Exit Sub
        End If

        If PictureBox22.Image Is Nothing Then
            With PictureBox22
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            Call DispPic22toPic14()

            Exit Sub
        End If

        If PictureBox23.Image Is Nothing Then
            With PictureBox23
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            ' Sixth slot: in the eight-picture layout it prints in the right column of the third
            ' row.
            Call DispPic23toPic15()

            Exit Sub
        End If

        If PictureBox24.Image Is Nothing Then
            With PictureBox24
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            Call DispPic24toPic16()

            Exit Sub
        End If

        If PictureBox25.Image Is Nothing Then
            With PictureBox25
                .Image = New Bitmap(intWidth, intHeight)
                .SizeMode = PictureBoxSizeMode.AutoSize
                g = Graphics.FromImage(.Image)
            End With

            g.DrawImage(picNew1, 0, 0, ClipRect, GraphicsUnit.Pixel)
            picNew1.Dispose()
            g.Dispose()
            ' Eighth and last slot. After it is filled, later calls reach the fall-through below
            ' and change nothing.
            Call DispPic25toPic17()

            Exit Sub
        End If
        ' All eight slots are full, so the copy goes nowhere.
        picNew1.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the slot images for one page in a layout chosen by gstrPrintKomaCnt. Each image is
    ''' fitted inside a fixed box and anchored at the box's top-left corner. Empty slots are
    ''' skipped, and their area stays blank. The handler never sets HasMorePages, so one page is
    ''' printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim myPen As Pen = New Pen(Color.Black, 0.2F)
        Dim myFont As Font = New Font("ＭＳ ゴシック", 12)
        Dim myBrush As Brush = Brushes.Black

        Dim intWidth As Integer
        Dim intHeight As Integer
        Dim intImgWidth As Integer
        Dim intImgHeight As Integer
        Dim x As Single
        Dim y As Single
        Dim strMemo(10) As String  '### 2016/06/09

        ' All coordinates and sizes below are in millimetres. A 160 by 120 box is therefore 160 mm
        ' by 120 mm on paper, and a slot's pixel counts only set its aspect ratio.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Only "02", "03" and "08" are handled. Any other value prints a page with no images and
        ' no watermark.
        Select Case gstrPrintKomaCnt

            Case "02"
                ' Two-picture layout: each box is 160 mm by 120 mm, with tops at 25 mm and 150 mm
                ' and a left edge at 15 mm.
                intWidth = 160
                intHeight = 120

                If PictureBox18.Image IsNot Nothing Then
                    intImgWidth = PictureBox18.Width
                    intImgHeight = PictureBox18.Height
                    ' x and y say how much wider or taller the image is than the box. The smaller
                    ' ratio marks the free side, so the other side is fixed to the box and the
                    ' free side follows the image's aspect. Example: an 800 by 400 slot in a 160
                    ' by 120 box gives x = 5 and y = 3.33. The else branch runs and gives a height
                    ' of 160 × 0.5 = 80, so the image prints at 160 mm by 80 mm.
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        ' The Single result is converted back into an Integer, which rounds to a
                        ' whole millimetre. A 400 by 300 slot in this box gives exactly 160 by
                        ' 120.
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox18.Image, 15, 25, intWidth, intHeight)
                End If


                ' The box size is reset because the fitting above overwrote one of the two values.
                intWidth = 160
                intHeight = 120

                If PictureBox19.Image IsNot Nothing Then

                    intImgWidth = PictureBox19.Width
                    intImgHeight = PictureBox19.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    ' The second picture sits 125 mm below the first, which leaves a 5 mm gap
                    ' under a full 120 mm box.
                    e.Graphics.DrawImage(PictureBox19.Image, 15, 150, intWidth, intHeight)
                End If

                ' Each watermark is drawn 25 mm below the top of its box, at 80 mm from the left
                ' edge, in 36 point magenta text. It is drawn even when that slot is empty.
                If gstrLicense = "00" Then '2016/11/20 ADD
                    '評価版の場合は、印刷時に”評価版”と入れて作成する！
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 50)
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 175)
                End If

            Case "03"


                ' Three-picture layout: the boxes are 160 mm by 80 mm, with tops at 25, 110 and
                ' 195 mm, 85 mm apart.
                intWidth = 160
                intHeight = 80

                If PictureBox18.Image IsNot Nothing Then
                    intImgWidth = PictureBox18.Width
                    intImgHeight = PictureBox18.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox18.Image, 15, 25, intWidth, intHeight)
                End If


                intWidth = 160
                intHeight = 80

                If PictureBox19.Image IsNot Nothing Then
                    intImgWidth = PictureBox19.Width
                    intImgHeight = PictureBox19.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    ' Middle box: its top is 85 mm below the first box, matching the spacing of
                    ' the third.
                    e.Graphics.DrawImage(PictureBox19.Image, 15, 110, intWidth, intHeight)
                End If

                intWidth = 160
                intHeight = 80

                If PictureBox20.Image IsNot Nothing Then
                    intImgWidth = PictureBox20.Width
                    intImgHeight = PictureBox20.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox20.Image, 15, 195, intWidth, intHeight)
                End If

                ' One watermark per box, each 25 mm below that box's top (50, 135 and 220 mm).
                If gstrLicense = "00" Then '2016/11/20 ADD
                    '評価版の場合は、印刷時に”評価版”と入れて作成する！
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 50)
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 135)
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 220)
                End If

            Case "08"

                ' Eight-picture layout: the boxes are 80 mm by 60 mm in two columns, with left
                ' edges at 15 and 100 mm. The four rows have tops at 25, 87, 149 and 211 mm, 62 mm
                ' apart. Slots fill left to right and then down, so slot 18 is top-left and slot
                ' 19 is top-right.
                intWidth = 80
                intHeight = 60

                If PictureBox18.Image IsNot Nothing Then
                    intImgWidth = PictureBox18.Width
                    intImgHeight = PictureBox18.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox18.Image, 15, 25, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox19.Image IsNot Nothing Then
                    intImgWidth = PictureBox19.Width
                    intImgHeight = PictureBox19.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    ' Right column: 85 mm to the right of the left column, which leaves a 5 mm gap
                    ' beside a full 80 mm box.
                    e.Graphics.DrawImage(PictureBox19.Image, 100, 25, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox20.Image IsNot Nothing Then
                    intImgWidth = PictureBox20.Width
                    intImgHeight = PictureBox20.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    ' Second row, left column: slot 20. The row top is 62 mm below the first
                    ' row's.
                    e.Graphics.DrawImage(PictureBox20.Image, 15, 87, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox21.Image IsNot Nothing Then
                    intImgWidth = PictureBox21.Width
                    intImgHeight = PictureBox21.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox21.Image, 100, 87, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox22.Image IsNot Nothing Then
                    intImgWidth = PictureBox22.Width
                    intImgHeight = PictureBox22.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    ' Third row, left column: slot 22.
                    e.Graphics.DrawImage(PictureBox22.Image, 15, 149, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox23.Image IsNot Nothing Then
                    intImgWidth = PictureBox23.Width
                    intImgHeight = PictureBox23.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox23.Image, 100, 149, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox24.Image IsNot Nothing Then
                    intImgWidth = PictureBox24.Width
                    intImgHeight = PictureBox24.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    ' Fourth row, left column: slot 24. A full 60 mm box here ends at 271 mm from
                    ' the top of the page.
                    e.Graphics.DrawImage(PictureBox24.Image, 15, 211, intWidth, intHeight)
                End If

                intWidth = 80
                intHeight = 60

                If PictureBox25.Image IsNot Nothing Then
                    intImgWidth = PictureBox25.Width
                    intImgHeight = PictureBox25.Height
                    x = intImgWidth / intWidth
                    y = intImgHeight / intHeight
                    If x <= y Then
                        intWidth = intHeight * CSng(intImgWidth / intImgHeight)
                    Else
                        intHeight = intWidth * CSng(intImgHeight / intImgWidth)
                    End If
                    e.Graphics.DrawImage(PictureBox25.Image, 100, 211, intWidth, intHeight)
                End If

                ' Only four watermarks are drawn, one per row and not one per slot, each 25 mm
                ' below its row's top and starting at 80 mm from the left.
                If gstrLicense = "00" Then '2016/11/20 ADD
                    '評価版の場合は、印刷時に”評価版”と入れて作成する！
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 50)
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 112)
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 174)
                    g.DrawString("評価版です", New Font("ＭＳ Ｐゴシック", 36), Brushes.Magenta, 80, 236)
                End If
        End Select
        ' Only the pen and font created here are disposed. e.Graphics belongs to the print
        ' pipeline and is left to it.
        myPen.Dispose()
        myFont.Dispose()

    End Sub


    '-------------------------------------------------------------------------
    ' 機能  :印刷枠(pic18～pic25) → サムネイル(pic10～pic17)表示
    ' 備考　:DispPic6toPic3 と同じく、小さい方の縮率で左上に合わせ、評価版の文字を入れる
    '-------------------------------------------------------------------------
    Sub DispPic18toPic10()
        ' Each wrapper pairs print slot 18 + n with thumbnail 10 + n. DrawPrintImage calls the
        ' matching wrapper right after it fills that slot.
        Call DispPrintToThumb(PictureBox18, PictureBox10)
    End Sub
    Sub DispPic19toPic11()
        Call DispPrintToThumb(PictureBox19, PictureBox11)
    End Sub
    Sub DispPic20toPic12()
        Call DispPrintToThumb(PictureBox20, PictureBox12)
    End Sub
    Sub DispPic21toPic13()
        Call DispPrintToThumb(PictureBox21, PictureBox13)
    End Sub
    Sub DispPic22toPic14()
        Call DispPrintToThumb(PictureBox22, PictureBox14)
    End Sub
    Sub DispPic23toPic15()
        Call DispPrintToThumb(PictureBox23, PictureBox15)
    End Sub
    Sub DispPic24toPic16()
        Call DispPrintToThumb(PictureBox24, PictureBox16)
    End Sub
    Sub DispPic25toPic17()
        Call DispPrintToThumb(PictureBox25, PictureBox17)
    End Sub

    ''' <summary>
    ''' Redraws picThumb from picPrint's image, scaled by one factor so that the whole image fits
    ''' without distortion and sits at the top-left corner. When gstrLicense is "00", it also writes
    ''' two watermark lines on the thumbnail.
    ''' </summary>
    Private Sub DispPrintToThumb(ByVal picPrint As PictureBox, ByVal picThumb As PictureBox)
        Dim grphKeep As Graphics
        Dim ratioWidth As Single
        Dim ratioHeight As Single
        Dim ratioTemp As Single

        ' An empty slot leaves the thumbnail's current image untouched.
        If picPrint.Image Is Nothing Then Return

        ' The smaller of the two ratios fits both sides. Example: a 640 by 480 slot shown in a 160
        ' by 160 thumbnail gives 0.25 across and 0.333 down. The code uses 0.25, so the image
        ' fills 160 by 120 and leaves a 40 pixel band at the bottom.
        ratioWidth = CSng(picThumb.Width / picPrint.Width)
        ratioHeight = CSng(picThumb.Height / picPrint.Height)
        ratioTemp = ratioWidth
        ' When the two ratios are equal, either one is chosen, since both give the same value.
        If ratioWidth >= ratioHeight Then
            ratioTemp = ratioHeight
        End If

        With picThumb
            .SizeMode = PictureBoxSizeMode.StretchImage
            ' A new bitmap the size of the thumbnail replaces the previous one on each call.
            ' Because the bitmap matches the control's size, StretchImage shows it unscaled.
            .Image = New Bitmap(.Width, .Height)
            grphKeep = Graphics.FromImage(.Image)
            With grphKeep
                ' The unqualified BackColor is the form's, not picThumb's. The margin the scaled
                ' image leaves uncovered therefore takes the form's background colour.
                .Clear(BackColor)
                .ResetTransform()
            End With
            ' From here on, drawing uses the slot's pixel coordinates, and the transform shrinks
            ' everything by ratioTemp, the watermark text included.
            grphKeep.ScaleTransform(ratioTemp, ratioTemp)
            ' The image is drawn at the slot control's size. After the transform, a 640 by 480
            ' slot lands as 160 by 120 pixels in the thumbnail.
            grphKeep.DrawImage(picPrint.Image, 0, 0, picPrint.Width, picPrint.Height)

            If gstrLicense = "00" Then
                ' The font is also assigned to the thumbnail control's Font property. The text
                ' drawn below is shrunk by the same factor as the image.
                .Font = New Font("ＭＳ Ｐゴシック", 30)
                ' The positions are in slot coordinates, 50 units to the left of the slot's centre
                ' and 50 above or below it, so the text keeps its place relative to the picture at
                ' any thumbnail size.
                grphKeep.DrawString("評価版です。", .Font, Brushes.GreenYellow, (picPrint.Width / 2) - 50, (picPrint.Height / 2) - 50)
                grphKeep.DrawString("評価版です。", .Font, Brushes.GreenYellow, (picPrint.Width / 2) - 50, (picPrint.Height / 2) + 50)
            End If
            ' The Graphics is disposed before Refresh, so the finished bitmap is what gets
            ' repainted.
            grphKeep.Dispose()
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' The button clears temporary files. It passes the folder path that ToaFolder returns for
    ''' "tempimage" to DeleteFiles, and it does not touch the slots or the thumbnails.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        DeleteFiles(ToaFolder("tempimage"))

    End Sub


End Class
