Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the 5×5 grid. It uses PictureBox1 plus the 24 boxes 3, 4, 5 and 27–47, filled row
    ''' by row in that order. Every cell is sized from the form's current Width and Height, so
    ''' running it again after a resize recomputes all cells.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' 全開モード ５×５
        gstrMode = "55"
        ' Every grid box up to 58 is hidden here, but only 3–47 are shown again at the end. This
        ' hide is therefore what removes the sixth row and column left by a previous 6×6 layout.
        PictureBox3.Visible = False
        ' While the boxes are hidden their moves and resizes are not painted. The grid is
        ' therefore never seen half rearranged, because the boxes reappear only after every one
        ' has its new bounds.
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox27.Visible = False
        PictureBox28.Visible = False
        PictureBox29.Visible = False
        PictureBox30.Visible = False
        PictureBox31.Visible = False
        PictureBox32.Visible = False
        PictureBox33.Visible = False
        PictureBox34.Visible = False
        PictureBox35.Visible = False
        PictureBox36.Visible = False
        PictureBox37.Visible = False
        PictureBox38.Visible = False
        PictureBox39.Visible = False
        PictureBox40.Visible = False
        PictureBox41.Visible = False
        PictureBox42.Visible = False
        PictureBox43.Visible = False
        PictureBox44.Visible = False
        PictureBox45.Visible = False
        PictureBox46.Visible = False
        PictureBox47.Visible = False
        ' Only the 6×6 handler positions boxes 48 to 58. Hiding them here leaves their 6×6 bounds
        ' in place, so they would reappear at those old spots if something showed them without
        ' laying them out again.
        PictureBox48.Visible = False
        PictureBox49.Visible = False
        PictureBox50.Visible = False
        PictureBox51.Visible = False
        PictureBox52.Visible = False
        PictureBox53.Visible = False
        PictureBox54.Visible = False
        PictureBox55.Visible = False
        PictureBox56.Visible = False
        PictureBox57.Visible = False
        PictureBox58.Visible = False

        ' With Option Strict Off the division below is floating point, and storing it in an
        ' Integer rounds to nearest, with ties to even. Width 1000 gives (1000 - 160) / 5 = 168.
        ' Width 1003 gives 168.6, which rounds to 169, so five columns take 845 pixels of the 843
        ' available.
        Dim lineH As Integer
        ' Rows follow the same rounding rule as columns. Height 700 gives (700 - 42) / 5 = 131.6,
        ' stored as 132, so five rows end at 3 + 132 * 5 = 663. A Width of exactly 160 gives lineW
        ' 0, which puts every column at Left 146 with zero width.
        Dim lineW As Integer
        '５×５
        lineW = (Me.Width - 160) / 5
        '５×５
        lineH = (Me.Height - 42) / 5

        ' PictureBox1 gets only the cell size; its Top and Left are not set here. It lines up with
        ' the grid only if it already sits at Left 146, Top 3.
        PictureBox1.Width = lineW
        ' Neither handler hides or shows PictureBox1, so its visibility stays as it was. Only its
        ' size follows the mode.
        PictureBox1.Height = lineH

        ' The grid origin is Left 146, Top 3: column c starts at 146 + lineW * c and row r at 3 +
        ' lineH * r. Row 0 begins at column 1 because column 0 is left to PictureBox1. With lineW
        ' 168, the last column ends at 146 + 168 * 5 = 986, which is 14 pixels short of a
        ' 1000-wide form.
        With PictureBox3
            ' Each Left is 146 + lineW * c and every Width is lineW. The right edge of one column
            ' is therefore exactly the left edge of the next, so neighbouring cells touch with no
            ' gap and no overlap. Rows behave the same way through Top and Height.
            .Width = lineW
            .Height = lineH
            .Top = 3
            ' The column index times lineW gives the offset. With lineW 168 this box spans 146 +
            ' 168 = 314 to 482, which is where PictureBox4 begins.
            .Left = 146 + lineW * 1
        End With


        With PictureBox4
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 2
        End With
        With PictureBox5
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 3
        End With
        With PictureBox27
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 4
        End With
        ' Row 1 starts with PictureBox28 here, but in 6×6 mode the same box is the last cell of
        ' row 0. A box's cell depends on the mode, so no box has a fixed position.
        With PictureBox28
            .Width = lineW
            .Height = lineH
            ' Rows use the same pattern as columns, Top = 3 + lineH * r. With lineH 132, row 1
            ' starts at 135.
            .Top = 3 + lineH
            .Left = 146 + lineW * 0
        End With
        With PictureBox29
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 1
        End With
        With PictureBox30
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 2
        End With
        With PictureBox31
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 3
        End With
        With PictureBox32
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 4
        End With
        ' A box's cell follows from its position k in the sequence PictureBox1, 3, 4, 5, 27, 28
        ' and so on. PictureBox1 is k = 0, and a box numbered n from 27 upward has k = n - 23.
        ' Here the box goes to row k \ 5, column k Mod 5, and in 6×6 mode to row k \ 6, column k
        ' Mod 6. PictureBox33 is k = 10, so it lands at row 2, column 0.
        With PictureBox33
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 0
        End With
        With PictureBox34
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 1
        End With
        With PictureBox35
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 2
        End With
        With PictureBox36
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 3
        End With
        With PictureBox37
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 4
        End With
        With PictureBox38
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 0
        End With
        With PictureBox39
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 1
        End With
        With PictureBox40
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            ' PictureBox40 is k = 17, which gives row 3, column 2 here. In the 6×6 layout the same
            ' box goes to row 2, column 5.
            .Left = 146 + lineW * 2
        End With
        With PictureBox41
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 3
        End With
        With PictureBox42
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 4
        End With
        With PictureBox43
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 0
        End With
        With PictureBox44
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 1
        End With
        With PictureBox45
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 2
        End With
        With PictureBox46
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 3
        End With
        With PictureBox47
            .Width = lineW
            .Height = lineH
            ' This is the last cell, row 4, column 4. With lineH 132 and lineW 168 it spans Top
            ' 531 to 663 and Left 818 to 986.
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 4
        End With


        ' Boxes 48–58 stay hidden from the first block, which leaves exactly 25 cells counting
        ' PictureBox1.
        PictureBox3.Visible = True
        ' Every box already has its final bounds before this block runs, so each one appears
        ' directly in its new cell.
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox27.Visible = True
        PictureBox28.Visible = True
        PictureBox29.Visible = True
        PictureBox30.Visible = True
        PictureBox31.Visible = True
        PictureBox32.Visible = True
        PictureBox33.Visible = True
        PictureBox34.Visible = True
        PictureBox35.Visible = True
        PictureBox36.Visible = True
        PictureBox37.Visible = True
        PictureBox38.Visible = True
        PictureBox39.Visible = True
        PictureBox40.Visible = True
        PictureBox41.Visible = True
        PictureBox42.Visible = True
        PictureBox43.Visible = True
        PictureBox44.Visible = True
        PictureBox45.Visible = True
        PictureBox46.Visible = True
        PictureBox47.Visible = True


    End Sub

    ''' <summary>
    ''' Lays out the 6×6 grid. It uses PictureBox1 plus the 35 boxes 3, 4, 5 and 27–58, filled row
    ''' by row in the same order as the 5×5 layout, with six boxes per row instead of five.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' 全開モード ６×６
        gstrMode = "66"
        ' The same full list is hidden as in the 5×5 handler, so switching from either mode starts
        ' from an all-hidden grid.
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox27.Visible = False
        PictureBox28.Visible = False
        PictureBox29.Visible = False
        PictureBox30.Visible = False
        PictureBox31.Visible = False
        PictureBox32.Visible = False
        PictureBox33.Visible = False
        PictureBox34.Visible = False
        PictureBox35.Visible = False
        PictureBox36.Visible = False
        PictureBox37.Visible = False
        PictureBox38.Visible = False
        PictureBox39.Visible = False
        PictureBox40.Visible = False
        PictureBox41.Visible = False
        PictureBox42.Visible = False
        PictureBox43.Visible = False
        PictureBox44.Visible = False
        PictureBox45.Visible = False
        PictureBox46.Visible = False
        PictureBox47.Visible = False
        ' Boxes 48 to 58 are hidden here as well, even though this handler shows them again below.
        ' The whole grid is therefore repositioned while out of view.
        PictureBox48.Visible = False
        PictureBox49.Visible = False
        PictureBox50.Visible = False
        PictureBox51.Visible = False
        PictureBox52.Visible = False
        PictureBox53.Visible = False
        PictureBox54.Visible = False
        PictureBox55.Visible = False
        PictureBox56.Visible = False
        PictureBox57.Visible = False
        PictureBox58.Visible = False

        ' Dividing by 6 can give an exact .5, which rounds to the even integer. Width 1003 gives
        ' 843 / 6 = 140.5, which becomes 140, so six columns use 840 pixels, 3 fewer than
        ' available. Width 1009 gives 141.5, which becomes 142, so six columns use 852 pixels, 3
        ' more than the 849 available.
        Dim lineH As Integer
        ' Width 1000 and Height 700 give lineW = 840 / 6 = 140 exactly and lineH = 658 / 6 =
        ' 109.67, stored as 110. Six rows then end at 3 + 110 * 6 = 663, and six columns end at
        ' 146 + 140 * 6 = 986.
        Dim lineW As Integer
        '６×６
        lineW = (Me.Width - 160) / 6
        '６×６
        lineH = (Me.Height - 42) / 6

        ' As in 5×5 mode, only the size changes, so PictureBox1 fills the top-left cell only if it
        ' already sits at Left 146, Top 3.
        PictureBox1.Width = lineW
        PictureBox1.Height = lineH

        With PictureBox3
            .Width = lineW
            .Height = lineH
            .Top = 3
            ' Row 0 uses the same formula as the 5×5 handler, but with the smaller lineW. With
            ' lineW 140 this box starts at 286 instead of 314.
            .Left = 146 + lineW * 1
        End With


        With PictureBox4
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 2
        End With
        With PictureBox5
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 3
        End With
        With PictureBox27
            .Width = lineW
            .Height = lineH
            .Top = 3
            .Left = 146 + lineW * 4
        End With
        ' Column index 5 exists only in this mode; it ends row 0.
        With PictureBox28
            .Width = lineW
            .Height = lineH
            .Top = 3
            ' With lineW 140 this box spans 146 + 700 = 846 to 986. That is the same right edge as
            ' the 5×5 grid at Width 1000, because 840 divides evenly by both 5 and 6.
            .Left = 146 + lineW * 5
        End With
        ' Row 1 begins here, one box later than in the 5×5 layout.
        With PictureBox29
            .Width = lineW
            .Height = lineH
            ' With lineH 110, row 1 starts at Top 113 here, compared with 135 in the 5×5 layout at
            ' the same Height of 700.
            .Top = 3 + lineH
            .Left = 146 + lineW * 0
        End With
        With PictureBox30
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 1
        End With
        With PictureBox31
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 2
        End With
        With PictureBox32
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 3
        End With
        With PictureBox33
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 4
        End With
        With PictureBox34
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH
            .Left = 146 + lineW * 5
        End With
        With PictureBox35
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 0
        End With
        With PictureBox36
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 1
        End With
        With PictureBox37
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 2
        End With
        With PictureBox38
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 3
        End With
        With PictureBox39
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            .Left = 146 + lineW * 4
        End With
        With PictureBox40
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 2
            ' PictureBox40 is k = 17, and 17 \ 6 = 2 with 17 Mod 6 = 5, so it ends row 2 here.
            .Left = 146 + lineW * 5
        End With
        With PictureBox41
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 0
        End With
        With PictureBox42
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 1
        End With
        With PictureBox43
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 2
        End With
        With PictureBox44
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 3
        End With
        With PictureBox45
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 4
        End With
        With PictureBox46
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 3
            .Left = 146 + lineW * 5
        End With
        With PictureBox47
            .Width = lineW
            .Height = lineH
            ' PictureBox47 is the last 5×5 cell, but here it begins row 4, because k = 24 gives 24
            ' \ 6 = 4 and 24 Mod 6 = 0.
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 0
        End With
        ' From PictureBox48 on, boxes are placed only by this handler; the 5×5 handler never sets
        ' their bounds.
        With PictureBox48
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 1
        End With
        With PictureBox49
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 2
        End With
        With PictureBox50
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 3
        End With
        With PictureBox51
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 4
        End With
        With PictureBox52
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 4
            .Left = 146 + lineW * 5
        End With

        ' The sixth row, boxes 53–58, is laid out only in this mode and stays hidden in 5×5.
        With PictureBox53
            .Width = lineW
            .Height = lineH
            ' Row 5 starts at 3 + lineH * 5. With lineH 110 that is 553, and the row ends at 663.
            .Top = 3 + lineH * 5
            .Left = 146 + lineW * 0
        End With
        With PictureBox54
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 5
            .Left = 146 + lineW * 1
        End With
        With PictureBox55
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 5
            .Left = 146 + lineW * 2
        End With
        With PictureBox56
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 5
            .Left = 146 + lineW * 3
        End With
        With PictureBox57
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 5
            .Left = 146 + lineW * 4
        End With
        With PictureBox58
            .Width = lineW
            .Height = lineH
            .Top = 3 + lineH * 5
            ' PictureBox58 is k = 35, the last cell at row 5, column 5. With lineW 140 it spans
            ' Left 846 to 986.
            .Left = 146 + lineW * 5
        End With
        ' All 35 boxes hidden above are shown again, which gives 36 cells counting PictureBox1.
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox27.Visible = True
        PictureBox28.Visible = True
        PictureBox29.Visible = True
        PictureBox30.Visible = True
        PictureBox31.Visible = True
        PictureBox32.Visible = True
        PictureBox33.Visible = True
        PictureBox34.Visible = True
        PictureBox35.Visible = True
        PictureBox36.Visible = True
        PictureBox37.Visible = True
        PictureBox38.Visible = True
        PictureBox39.Visible = True
        PictureBox40.Visible = True
        PictureBox41.Visible = True
        PictureBox42.Visible = True
        PictureBox43.Visible = True
        PictureBox44.Visible = True
        PictureBox45.Visible = True
        PictureBox46.Visible = True
        PictureBox47.Visible = True
        PictureBox48.Visible = True
        PictureBox49.Visible = True
        PictureBox50.Visible = True
        PictureBox51.Visible = True
        PictureBox52.Visible = True
        PictureBox53.Visible = True
        PictureBox54.Visible = True
        PictureBox55.Visible = True
        PictureBox56.Visible = True
        PictureBox57.Visible = True
        PictureBox58.Visible = True

    End Sub

    ''' <summary>
    ''' Loads one image file into PictureBox59. The thirty methods for PictureBox59 through
    ''' PictureBox88 are identical apart from the target box, so any change here has to be repeated
    ''' in all of them.
    ''' </summary>
    Public Sub DispOneImagePic59(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        ' VB Len returns 0 for Nothing as well as for an empty string. In both cases the method
        ' returns early and the box keeps whatever image it already had.
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        ' With AutoSize the box takes the image's own pixel size instead of any grid cell size.
        PictureBox59.SizeMode = PictureBoxSizeMode.AutoSize
        ' ReadAllBytes throws if the file does not exist. It opens the file for reading only and
        ' closes it before decoding; the image keeps the memory stream, which GDI+ needs for the
        ' image's lifetime. There is no Try block, so errors from reading or decoding go to the
        ' caller.
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        ' Because AutoSize is already on, assigning Image resizes the box to the image at once.
        ' Location does not change, so the box grows or shrinks from its top-left corner.
        PictureBox59.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Boxes 59 to 88 are not among the grid boxes, so neither layout handler moves, resizes or
    ''' hides them. Their size comes only from the image loaded into them.
    ''' </summary>
    Public Sub DispOneImagePic60(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        ' The check tests length only, so a path made of spaces passes it and goes on to the file
        ' read.
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox60.SizeMode = PictureBoxSizeMode.AutoSize
        ' A relative path is resolved against the process's current directory, not against the
        ' folder of the executable.
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        ' If FromStream rejects the bytes, it throws before the assignment takes place. The box
        ' then keeps its old image, but its SizeMode has already been switched to AutoSize.
        PictureBox60.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic61(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox61.SizeMode = PictureBoxSizeMode.AutoSize
        ' The file is closed once ReadAllBytes returns, so it can be renamed, overwritten or
        ' deleted while its image stays on screen.
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox61.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic62(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox62.SizeMode = PictureBoxSizeMode.AutoSize
        ' ReadAllBytes loads the whole file into one array, and the MemoryStream wraps that array
        ' without making a second copy of the bytes.
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox62.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic63(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox63.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox63.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic64(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox64.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox64.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Same steps as DispOneImagePic59. Each call replaces the image in PictureBox65 and resizes
    ''' the box to fit the new image.
    ''' </summary>
    Public Sub DispOneImagePic65(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox65.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox65.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic66(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox66.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox66.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic67(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox67.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox67.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Because of AutoSize, loading a 320 × 240 image resizes PictureBox68 to fit it, whatever size
    ''' the box had before.
    ''' </summary>
    Public Sub DispOneImagePic68(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox68.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox68.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic69(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox69.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox69.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic70(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox70.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox70.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' An empty string or Nothing leaves PictureBox71 completely unchanged, including its SizeMode,
    ''' because the early exit comes before the SizeMode line.
    ''' </summary>
    Public Sub DispOneImagePic71(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox71.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox71.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic72(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox72.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox72.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic73(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox73.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox73.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' As in the other methods of this set, a missing file or undecodable data raises an exception
    ''' that goes straight to the caller, and no image is assigned.
    ''' </summary>
    Public Sub DispOneImagePic74(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox74.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox74.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic75(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox75.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox75.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic76(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox76.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox76.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Calling this twice with the same path reads and decodes the file again, and the box shows
    ''' the file's content as it is at the second read.
    ''' </summary>
    Public Sub DispOneImagePic77(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox77.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox77.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic78(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox78.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox78.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic79(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox79.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox79.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Same steps as DispOneImagePic59, targeting PictureBox80.
    ''' </summary>
    Public Sub DispOneImagePic80(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox80.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox80.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic81(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox81.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox81.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic82(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox82.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox82.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic83(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox83.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox83.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Same steps as DispOneImagePic59, targeting PictureBox84. SizeMode is set on every call that
    ''' gets past the length check, so a mode changed elsewhere is reset to AutoSize here.
    ''' </summary>
    Public Sub DispOneImagePic84(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox84.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox84.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic85(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox85.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox85.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic86(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox86.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox86.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    Public Sub DispOneImagePic87(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox87.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox87.Image = System.Drawing.Image.FromStream(fs)
    End Sub
    ''' <summary>
    ''' Last method of the set. Only its two PictureBox88 references differ from the other
    ''' twenty-nine methods.
    ''' </summary>
    Public Sub DispOneImagePic88(ByVal pfileName As String)
        Dim filename As String
        Dim fs As IO.MemoryStream
        filename = pfileName
        If VB.Len(filename) = 0 Then
            Exit Sub
        End If
        PictureBox88.SizeMode = PictureBoxSizeMode.AutoSize
        fs = New IO.MemoryStream(IO.File.ReadAllBytes(filename))
        PictureBox88.Image = System.Drawing.Image.FromStream(fs)
    End Sub

End Class
