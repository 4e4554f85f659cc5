Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Either the literal "全ての写真", which lists every picture, or a value compared against the start
    ''' of each file name. Any other value, Nothing included, takes the filtered branch.
    ''' </summary>
    Dim gstrSelectedDate As String

    ''' <summary>
    ''' Moves the grid back one page. It subtracts the page size from the start in TextBox1, clamps
    ''' the result to 1 and clears both picture sets. It then walks the image folder and hands the
    ''' files at positions start to start + page size - 1 to the slot pairs. Example: mode "33" with
    ''' TextBox1 "19" gives start 10, so files 10 to 18 fill the nine slots.
    ''' </summary>
    Public Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' All three are Integer locals that start at 0. iStartOrder holds the computed first
        ' position. sameValueCount holds the value read back from TextBox1. iDispOrder holds the
        ' running position of the file under test, and every slot test compares it with
        ' sameValueCount.
        Dim sameValueCount, iStartOrder, iDispOrder As Integer
        ' This object is built once per click from the folder path. Each branch of the
        ' gstrSelectedDate Select calls GetFiles on it, and only one branch runs per click, so the
        ' folder is listed once per click.
        Dim drctoryImg As System.IO.DirectoryInfo
        ' The array is declared without a size, and the ReDim below gives it bounds before the
        ' filtered branch writes to it.
        Dim filename() As String
        ' fInfo is the loop variable of the branch that lists every picture. It holds only the
        ' file currently being tested.
        Dim fInfo As FileInfo
        ' fi3 is the loop variable of the filtered branch. It plays the same role as fInfo but is
        ' tested against the name prefix as well as the extension.
        Dim fi3 As FileInfo

        ' Stays 0 when gstrMode matches no case below, and the clamp then turns it into 1.
        iStartOrder = 0

        ' Val reads only the leading number in the text, so text with no leading digits gives 0
        ' and the start falls to the clamp. Val returns a Double. Storing it in the Integer rounds
        ' a fractional value and throws OverflowException outside the Integer range. The & ""
        ' makes a Nothing Text an empty string.
        Select Case gstrMode
            ' Mode "11" pages back by 1. Example: TextBox1 "5" gives 4, so the single slot steps
            ' from picture 5 to picture 4. TextBox1 "1" gives 0, and the clamp keeps the start at
            ' 1.
            Case "11"
                iStartOrder = Val(TextBox1.Text & "") - 1
            ' Mode "22" pages back by 4. Example: TextBox1 "9" gives 5, so pictures 5 to 8 are
            ' shown. TextBox1 "6" gives 2, so pictures 2 to 5 are shown.
            Case "22"
                iStartOrder = Val(TextBox1.Text & "") - 4
            ' Mode "33" pages back by 9. Example: TextBox1 "10" gives 1, the first page. TextBox1
            ' "28" gives 19, so pictures 19 to 27 fill the nine slots.
            Case "33"
                iStartOrder = Val(TextBox1.Text & "") - 9
            ' Mode "44" pages back by 16. Example: TextBox1 "33" gives 17, so pictures 17 to 32
            ' are shown.
            Case "44"
                iStartOrder = Val(TextBox1.Text & "") - 16
            ' Mode "55" pages back by 25. Example: TextBox1 "51" gives 26, so pictures 26 to 50
            ' are shown. TextBox1 "26" gives 1.
            Case "55"
                iStartOrder = Val(TextBox1.Text & "") - 25
            ' Mode "66" pages back by 36. Example: TextBox1 "73" gives 37, so pictures 37 to 72
            ' are shown, while "36" gives 0 and the clamp makes it 1. In every mode the amount
            ' subtracted is the slot count, which is the square of the digit repeated in the mode
            ' string.
            Case "66"
                iStartOrder = Val(TextBox1.Text & "") - 36
        End Select

        ' Paging back can't go below the first picture. Mode "22" with start 3 gives -1, which
        ' becomes 1, so the page shows pictures 1 to 4 and overlaps the page it came from. A
        ' negative entry such as "-5" also ends here.
        If iStartOrder <= 0 Then

            ' After this line the start is at least 1. iDispOrder also begins at 1 and only grows,
            ' so the first slot's position is one the counter can actually reach.
            iStartOrder = 1
        End If

        ' Assigning the Integer to Text relies on implicit conversion, which needs Option Strict
        ' Off. The new start is stored before any file is read, so it stays even if GetFiles then
        ' throws.
        TextBox1.Text = iStartOrder

        ' The first accepted file has position 1, so a start of 1 shows it in the first slot.
        iDispOrder = 1
        ' Reads back the value just written, so sameValueCount equals iStartOrder here. All slot
        ' tests below compare against sameValueCount, not iStartOrder.
        sameValueCount = Val(TextBox1.Text & "")

        ' Both clears run before the folder is read. If fewer files remain than there are slots,
        ' the remaining slots get no Disp call and keep whatever these two calls leave. If
        ' GetFiles throws, the grid stays cleared.
        ClearPicBox()
        ' The two clear calls run once per click. The Disp pairs run at most once per slot per
        ' click, because iDispOrder grows by one per counted file, and a given position can equal
        ' sameValueCount plus only one offset.
        ClearPicBoxSecnd()

        ' This gives indexes 0 to 10. The filtered branch overwrites indexes 1 and 2 for each file
        ' with an accepted extension, so after the loop they hold the values of the last such
        ' file.
        ReDim filename(10)

        ' The path is fixed. The DirectoryInfo constructor does not check that the folder exists,
        ' so a missing folder surfaces as DirectoryNotFoundException from GetFiles. Positions
        ' count files in the order GetFiles returns them, and that order is not guaranteed to be
        ' sorted. TextBox1 therefore points at the same picture only while that order stays the
        ' same between clicks.
        drctoryImg = New System.IO.DirectoryInfo(ToaFolder("bmpimage"))
        ' Exact string match. Only "全ての写真" lists everything, and any other value filters by file
        ' name.
        Select Case gstrSelectedDate
            Case "全ての写真"
                ' GetFiles() with no pattern returns the files directly in the folder, not those
                ' in subfolders, as one array fetched before the first pass. Files added during
                ' the loop are not seen. Example: in mode "33" with start 10, positions 1 to 9 are
                ' counted but not shown, 10 to 18 are shown, and later files are only counted.
                For Each fInfo In drctoryImg.GetFiles()
                    ' The matching cases are empty on purpose: they leave the Select and let the
                    ' file through. Other extensions, such as ".jpeg" or ".gif", go to the next
                    ' file without advancing iDispOrder, so they never take a position.
                    Select Case fInfo.Extension
                        ' Extension includes the leading dot. A name with no dot has an empty
                        ' extension and falls to Case Else. A name such as "x.tar.png" has the
                        ' extension ".png" and is accepted.
                        Case ".bmp"
                        Case ".jpg"
                        Case ".png"

                        ' Upper and lower case are listed separately because Select Case compares
                        ' strings under Option Compare, which is Binary unless set otherwise. A
                        ' mixed spelling such as ".Jpg" is then skipped.
                        Case ".BMP"
                        Case ".JPG"
                        Case ".PNG"

                        ' Skipping here, before the mode Select, keeps other files out of the
                        ' position count. Example: with a.txt, b.jpg and c.png, b.jpg is position
                        ' 1 and c.png is position 2.
                        Case Else
                            Continue For
                    End Select

                    ' Each mode tests offsets 0 to page size - 1 from sameValueCount, so the file
                    ' at position sameValueCount + k goes to slot k. A file outside that window
                    ' matches no test and only advances iDispOrder. The loop does not stop once
                    ' the last slot is filled and still visits the rest of the folder.
                    Select Case gstrMode

                        ' One slot: only the file at position sameValueCount is shown.
                        Case "11"

                            ' Each slot gets two calls with the same path, first DispOneImagePicN
                            ' and then DispPicNtoPicM. The pair of numbers is fixed per slot and
                            ' is the same in every mode.
                            If iDispOrder = sameValueCount Then
                                ' FullName is the absolute path, so both calls get the same string
                                ' whatever the current directory is. Example: TextBox1 "8" in mode
                                ' "11" gives start 7, and the seventh accepted file reaches this
                                ' pair.
                                DispOneImagePic2(fInfo.FullName)
                                ' Both calls take the path string, and nothing returned by the
                                ' first call is passed to the second.
                                DispPic2toPic1(fInfo.FullName)
                            End If

                            ' The increment sits inside each mode case, so with an unknown
                            ' gstrMode iDispOrder never moves and no file is shown.
                            iDispOrder = iDispOrder + 1

                        ' Four slots, offsets 0 to 3, using the pairs 2/1, 6/3, 7/4 and 8/5.
                        Case "22"

                            ' This is offset 0 of mode "22". Each file can pass at most one of the
                            ' four tests, because the offsets differ. Each test matches at most
                            ' one file, because iDispOrder grows by exactly 1 per accepted file.
                            If iDispOrder = sameValueCount Then
                                DispOneImagePic2(fInfo.FullName)
                                DispPic2toPic1(fInfo.FullName)
                            End If

                            ' Offset 1. Example: start 5 puts position 6 here, into the 6/3 pair.
                            ' With only five accepted files this test never matches, and the 6/3
                            ' slot gets no Disp call this click.
                            If iDispOrder = sameValueCount + 1 Then
                                DispOneImagePic6(fInfo.FullName)
                                DispPic6toPic3(fInfo.FullName)
                            End If

                            ' Offset 2. With start 1, the third accepted file lands here.
                            If iDispOrder = sameValueCount + 2 Then
                                DispOneImagePic7(fInfo.FullName)
                                DispPic7toPic4(fInfo.FullName)
                            End If

                            ' Offset 3 is the last slot of this mode. Example: start 5 sends
                            ' position 8 here, and positions 9 and later match no test.
                            If iDispOrder = sameValueCount + 3 Then
                                DispOneImagePic8(fInfo.FullName)
                                DispPic8toPic5(fInfo.FullName)
                            End If

                            ' A file outside the four positions still reaches this line, which is
                            ' how the counter climbs from 1 up to the start before any slot is
                            ' filled.
                            iDispOrder = iDispOrder + 1

                        ' Nine slots: the four of mode "22" plus offsets 4 to 8.
                        Case "33"

                            ' Mode "33" repeats the four tests of mode "22" for offsets 0 to 3.
                            ' The first four slots of a nine-slot page therefore use the same
                            ' pairs as a four-slot page.
                            If iDispOrder = sameValueCount Then
                                DispOneImagePic2(fInfo.FullName)
                                DispPic2toPic1(fInfo.FullName)
                            End If

                            ' Offset 1 of a nine-slot page. Example: start 10 sends position 11
                            ' here.
                            If iDispOrder = sameValueCount + 1 Then
                                DispOneImagePic6(fInfo.FullName)
                                DispPic6toPic3(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 2 Then
                                DispOneImagePic7(fInfo.FullName)
                                DispPic7toPic4(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 3 Then
                                DispOneImagePic8(fInfo.FullName)
                                DispPic8toPic5(fInfo.FullName)
                            End If

                            ' From offset 4 on the numbers follow a rule: the first call uses 55 +
                            ' k and the second 23 + k. Example: offset 4 uses 59 and 27, and
                            ' offset 8 uses 63 and 31.
                            If iDispOrder = sameValueCount + 4 Then
                                ' Offset 4 is the first slot that mode "22" does not use. Example:
                                ' start 10 sends position 14 here.
                                DispOneImagePic59(fInfo.FullName)
                                DispPic59toPic27(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 5 Then
                                DispOneImagePic60(fInfo.FullName)
                                DispPic60toPic28(fInfo.FullName)
                            End If

                            ' Offset 6 uses 61 and 29 under the 55 + k and 23 + k rule. Example:
                            ' start 1 sends the seventh accepted file here.
                            If iDispOrder = sameValueCount + 6 Then
                                DispOneImagePic61(fInfo.FullName)
                                DispPic61toPic29(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 7 Then
                                DispOneImagePic62(fInfo.FullName)
                                DispPic62toPic30(fInfo.FullName)
                            End If

                            ' Offset 8 is the last of nine. Start 10 ends the page at position 18,
                            ' and positions 19 and beyond match no test.
                            If iDispOrder = sameValueCount + 8 Then
                                DispOneImagePic63(fInfo.FullName)
                                DispPic63toPic31(fInfo.FullName)
                            End If

                            ' Every accepted file reaches this line whether or not a test matched,
                            ' so files before the page move the counter toward it and files after
                            ' the page move it past it.
                            iDispOrder = iDispOrder + 1

                        ' Sixteen slots, offsets 0 to 15. The last pair is 70/38.
                        Case "44"

                            ' Mode "44" starts with the same nine tests as mode "33" and adds
                            ' offsets 9 to 15. A given offset uses the same pair in every mode
                            ' that reaches it.
                            If iDispOrder = sameValueCount Then
                                DispOneImagePic2(fInfo.FullName)
                                DispPic2toPic1(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 1 Then
                                DispOneImagePic6(fInfo.FullName)
                                DispPic6toPic3(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 2 Then
                                DispOneImagePic7(fInfo.FullName)
                                DispPic7toPic4(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 3 Then
                                DispOneImagePic8(fInfo.FullName)
                                DispPic8toPic5(fInfo.FullName)
                            End If

                            ' Offset 4 uses the same 59/27 pair as in mode "33", so a picture at
                            ' offset 4 goes to that pair in either mode.
                            If iDispOrder = sameValueCount + 4 Then
                                DispOneImagePic59(fInfo.FullName)
                                DispPic59toPic27(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 5 Then
                                DispOneImagePic60(fInfo.FullName)
                                DispPic60toPic28(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 6 Then
                                DispOneImagePic61(fInfo.FullName)
                                DispPic61toPic29(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 7 Then
                                DispOneImagePic62(fInfo.FullName)
                                DispPic62toPic30(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 8 Then
                                DispOneImagePic63(fInfo.FullName)
                                DispPic63toPic31(fInfo.FullName)
                            End If

                            ' Offset 9 uses 64 and 32 under the 55 + k and 23 + k rule. Example:
                            ' start 17 sends position 26 here.
                            If iDispOrder = sameValueCount + 9 Then
                                DispOneImagePic64(fInfo.FullName)
                                DispPic64toPic32(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 10 Then
                                DispOneImagePic65(fInfo.FullName)
                                DispPic65toPic33(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 11 Then
                                DispOneImagePic66(fInfo.FullName)
                                DispPic66toPic34(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 12 Then
                                DispOneImagePic67(fInfo.FullName)
                                DispPic67toPic35(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 13 Then
                                DispOneImagePic68(fInfo.FullName)
                                DispPic68toPic36(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 14 Then
                                DispOneImagePic69(fInfo.FullName)
                                DispPic69toPic37(fInfo.FullName)
                            End If

                            ' Offset 15 is the last of sixteen. Start 17 ends the page at position
                            ' 32.
                            If iDispOrder = sameValueCount + 15 Then
                                DispOneImagePic70(fInfo.FullName)
                                DispPic70toPic38(fInfo.FullName)
                            End If

                            iDispOrder = iDispOrder + 1

                        ' Twenty-five slots, offsets 0 to 24. The last pair is 79/47.
                        Case "55"

                            ' Mode "55" extends mode "44" with offsets 16 to 24. Example: TextBox1
                            ' "51" gives start 26, so positions 26 to 50 are tested here.
                            If iDispOrder = sameValueCount Then
                                DispOneImagePic2(fInfo.FullName)
                                DispPic2toPic1(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 1 Then
                                DispOneImagePic6(fInfo.FullName)
                                DispPic6toPic3(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 2 Then
                                DispOneImagePic7(fInfo.FullName)
                                DispPic7toPic4(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 3 Then
                                DispOneImagePic8(fInfo.FullName)
                                DispPic8toPic5(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 4 Then
                                DispOneImagePic59(fInfo.FullName)
                                DispPic59toPic27(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 5 Then
                                DispOneImagePic60(fInfo.FullName)
                                DispPic60toPic28(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 6 Then
                                DispOneImagePic61(fInfo.FullName)
                                DispPic61toPic29(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 7 Then
                                DispOneImagePic62(fInfo.FullName)
                                DispPic62toPic30(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 8 Then
                                DispOneImagePic63(fInfo.FullName)
                                DispPic63toPic31(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 9 Then
                                DispOneImagePic64(fInfo.FullName)
                                DispPic64toPic32(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 10 Then
                                DispOneImagePic65(fInfo.FullName)
                                DispPic65toPic33(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 11 Then
                                DispOneImagePic66(fInfo.FullName)
                                DispPic66toPic34(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 12 Then
                                DispOneImagePic67(fInfo.FullName)
                                DispPic67toPic35(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 13 Then
                                DispOneImagePic68(fInfo.FullName)
                                DispPic68toPic36(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 14 Then
                                DispOneImagePic69(fInfo.FullName)
                                DispPic69toPic37(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 15 Then
                                DispOneImagePic70(fInfo.FullName)
                                DispPic70toPic38(fInfo.FullName)
                            End If

                            ' Offset 16 is the first slot beyond mode "44": 55 + 16 is 71 and 23 +
                            ' 16 is 39. Example: start 26 sends position 42 here.
                            If iDispOrder = sameValueCount + 16 Then
                                DispOneImagePic71(fInfo.FullName)
                                DispPic71toPic39(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 17 Then
                                DispOneImagePic72(fInfo.FullName)
                                DispPic72toPic40(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 18 Then
                                DispOneImagePic73(fInfo.FullName)
                                DispPic73toPic41(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 19 Then
                                DispOneImagePic74(fInfo.FullName)
                                DispPic74toPic42(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 20 Then
                                DispOneImagePic75(fInfo.FullName)
                                DispPic75toPic43(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 21 Then
                                DispOneImagePic76(fInfo.FullName)
                                DispPic76toPic44(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 22 Then
                                DispOneImagePic77(fInfo.FullName)
                                DispPic77toPic45(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 23 Then
                                DispOneImagePic78(fInfo.FullName)
                                DispPic78toPic46(fInfo.FullName)
                            End If

                            ' Offset 24: 55 + 24 is 79 and 23 + 24 is 47. Start 26 ends the page
                            ' at position 50.
                            If iDispOrder = sameValueCount + 24 Then
                                DispOneImagePic79(fInfo.FullName)
                                DispPic79toPic47(fInfo.FullName)
                            End If

                            ' If the folder holds fewer accepted files than start + 24, the
                            ' counter stops short of the upper offsets when the loop ends.
                            iDispOrder = iDispOrder + 1

                        ' Thirty-six slots, offsets 0 to 35. The last pair, 90/58, is the highest
                        ' used by any mode.
                        Case "66"

                            ' Mode "66" uses every pair of mode "55" and adds offsets 25 to 35.
                            ' Example: TextBox1 "73" gives start 37, so positions 37 to 72 are
                            ' tested.
                            If iDispOrder = sameValueCount Then
                                DispOneImagePic2(fInfo.FullName)
                                DispPic2toPic1(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 1 Then
                                DispOneImagePic6(fInfo.FullName)
                                DispPic6toPic3(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 2 Then
                                DispOneImagePic7(fInfo.FullName)
                                DispPic7toPic4(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 3 Then
                                DispOneImagePic8(fInfo.FullName)
                                DispPic8toPic5(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 4 Then
                                DispOneImagePic59(fInfo.FullName)
                                DispPic59toPic27(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 5 Then
                                DispOneImagePic60(fInfo.FullName)
                                DispPic60toPic28(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 6 Then
                                DispOneImagePic61(fInfo.FullName)
                                DispPic61toPic29(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 7 Then
                                DispOneImagePic62(fInfo.FullName)
                                DispPic62toPic30(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 8 Then
                                DispOneImagePic63(fInfo.FullName)
                                DispPic63toPic31(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 9 Then
                                DispOneImagePic64(fInfo.FullName)
                                DispPic64toPic32(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 10 Then
                                DispOneImagePic65(fInfo.FullName)
                                DispPic65toPic33(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 11 Then
                                DispOneImagePic66(fInfo.FullName)
                                DispPic66toPic34(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 12 Then
                                DispOneImagePic67(fInfo.FullName)
                                DispPic67toPic35(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 13 Then
                                DispOneImagePic68(fInfo.FullName)
                                DispPic68toPic36(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 14 Then
                                DispOneImagePic69(fInfo.FullName)
                                DispPic69toPic37(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 15 Then
                                DispOneImagePic70(fInfo.FullName)
                                DispPic70toPic38(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 16 Then
                                DispOneImagePic71(fInfo.FullName)
                                DispPic71toPic39(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 17 Then
                                DispOneImagePic72(fInfo.FullName)
                                DispPic72toPic40(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 18 Then
                                DispOneImagePic73(fInfo.FullName)
                                DispPic73toPic41(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 19 Then
                                DispOneImagePic74(fInfo.FullName)
                                DispPic74toPic42(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 20 Then
                                DispOneImagePic75(fInfo.FullName)
                                DispPic75toPic43(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 21 Then
                                DispOneImagePic76(fInfo.FullName)
                                DispPic76toPic44(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 22 Then
                                DispOneImagePic77(fInfo.FullName)
                                DispPic77toPic45(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 23 Then
                                DispOneImagePic78(fInfo.FullName)
                                DispPic78toPic46(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 24 Then
                                DispOneImagePic79(fInfo.FullName)
                                DispPic79toPic47(fInfo.FullName)
                            End If

                            ' Offset 25 is the first slot beyond mode "55": 55 + 25 is 80 and 23 +
                            ' 25 is 48. Example: start 37 sends position 62 here.
                            If iDispOrder = sameValueCount + 25 Then
                                DispOneImagePic80(fInfo.FullName)
                                DispPic80toPic48(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 26 Then
                                DispOneImagePic81(fInfo.FullName)
                                DispPic81toPic49(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 27 Then
                                DispOneImagePic82(fInfo.FullName)
                                DispPic82toPic50(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 28 Then
                                DispOneImagePic83(fInfo.FullName)
                                DispPic83toPic51(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 29 Then
                                DispOneImagePic84(fInfo.FullName)
                                DispPic84toPic52(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 30 Then
                                DispOneImagePic85(fInfo.FullName)
                                DispPic85toPic53(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 31 Then
                                DispOneImagePic86(fInfo.FullName)
                                DispPic86toPic54(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 32 Then
                                DispOneImagePic87(fInfo.FullName)
                                DispPic87toPic55(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 33 Then
                                DispOneImagePic88(fInfo.FullName)
                                DispPic88toPic56(fInfo.FullName)
                            End If

                            If iDispOrder = sameValueCount + 34 Then
                                DispOneImagePic89(fInfo.FullName)
                                DispPic89toPic57(fInfo.FullName)
                            End If

                            ' Offset 35: 55 + 35 is 90 and 23 + 35 is 58. Start 37 ends the page
                            ' at position 72.
                            If iDispOrder = sameValueCount + 35 Then
                                DispOneImagePic90(fInfo.FullName)
                                DispPic90toPic58(fInfo.FullName)
                            End If

                            ' Each mode case ends with one increment, so the counter takes exactly
                            ' one step per accepted file. A second increment would make positions
                            ' skip numbers and shift every slot.
                            iDispOrder = iDispOrder + 1
                    End Select

                Next

            ' Date filter. Only files whose name prefix equals gstrSelectedDate are counted, so
            ' positions here run over the filtered files, not the whole folder. The same TextBox1
            ' value can point at a different picture in the two branches.
            Case Else

                ' fi3 receives every file directly in the folder, before any extension or name
                ' test. The same array order applies, so positions here follow the order GetFiles
                ' returns.
                For Each fi3 In drctoryImg.GetFiles()
                    ' Same extension filter as the branch above; a skipped file is not counted.
                    Select Case fi3.Extension
                        ' The extension test comes before the name test. A file with a matching
                        ' prefix but another extension is never counted. Example: "ABCDEFGH.gif"
                        ' is skipped even when gstrSelectedDate is "ABCDEFGH".
                        Case ".bmp"
                        Case ".jpg"
                        Case ".png"

                        ' The upper-case set mirrors the lower-case set. A name such as
                        ' "photo.Png" matches neither set and is skipped before its prefix is
                        ' checked.
                        Case ".BMP"
                        Case ".JPG"
                        Case ".PNG"

                        ' Continue For also skips the padding and prefix steps, so filename(1) and
                        ' filename(2) are written only for files with an accepted extension.
                        Case Else
                            Continue For
                    End Select

                    ' Appending 17 "A" characters makes the string at least 17 characters long.
                    ' Taking 8 characters from the left therefore never runs past the end of a
                    ' short name. A name shorter than 8 characters is compared with "A"s filling
                    ' the rest.
                    filename(1) = fi3.Name & "AAAAAAAAAAAAAAAAA"

                    ' The 8 here is the prefix length compared with gstrSelectedDate as a whole
                    ' string. Changing one means changing the other.
                    filename(2) = GetLeftString(filename(1), 8)

                    ' Files that fail this test don't advance iDispOrder, because every increment
                    ' sits inside this If.
                    If filename(2) = gstrSelectedDate Then

                        ' Only files whose prefix matched reach this line. Example: with
                        ' gstrSelectedDate "ABCDEFGH" and the files ABCDEFGH_1.jpg, ZZZZZZZZ_1.jpg
                        ' and ABCDEFGH_2.jpg, the two ABCDEFGH files get positions 1 and 2, and
                        ' the other file gets none. A seven-character name such as "abc.png"
                        ' becomes "abc.pngA" as its 8-character prefix.
                        Select Case gstrMode

                            ' The slot tables below repeat those of the unfiltered branch one for
                            ' one. A change to a slot pair has to be made in both places.
                            Case "11"

                                ' Here, position sameValueCount counts matching files only.
                                ' Example: TextBox1 "3" gives start 2, so the second file whose
                                ' prefix matched is shown, however many other files lie between
                                ' the matches.
                                If iDispOrder = sameValueCount Then
                                    DispOneImagePic2(fi3.FullName)
                                    DispPic2toPic1(fi3.FullName)
                                End If

                                ' Counts only files that passed the date test.
                                iDispOrder = iDispOrder + 1

                            ' Four slots, the same pairs as in the unfiltered branch.
                            Case "22"

                                ' Four slots over the filtered positions. Example: start 3 shows
                                ' matching files 3 to 6. If only four files match, offsets 2 and 3
                                ' find nothing, and their slots get no Disp call.
                                If iDispOrder = sameValueCount Then
                                    DispOneImagePic2(fi3.FullName)
                                    DispPic2toPic1(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 1 Then
                                    DispOneImagePic6(fi3.FullName)
                                    DispPic6toPic3(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 2 Then
                                    DispOneImagePic7(fi3.FullName)
                                    DispPic7toPic4(fi3.FullName)
                                End If

                                ' Offset 3 again ends the four-slot page, with the 8/5 pair used
                                ' in the other branch.
                                If iDispOrder = sameValueCount + 3 Then
                                    DispOneImagePic8(fi3.FullName)
                                    DispPic8toPic5(fi3.FullName)
                                End If

                                ' Only matching files reach this increment, so non-matching files
                                ' between two matches leave no gaps in the positions.
                                iDispOrder = iDispOrder + 1

                            ' Nine slots, offsets 0 to 8.
                            Case "33"

                                ' Nine slots over matching files. Example: TextBox1 "19" gives
                                ' start 10, so matching files 10 to 18 are shown, even if they lie
                                ' far apart in the folder.
                                If iDispOrder = sameValueCount Then
                                    DispOneImagePic2(fi3.FullName)
                                    DispPic2toPic1(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 1 Then
                                    DispOneImagePic6(fi3.FullName)
                                    DispPic6toPic3(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 2 Then
                                    DispOneImagePic7(fi3.FullName)
                                    DispPic7toPic4(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 3 Then
                                    DispOneImagePic8(fi3.FullName)
                                    DispPic8toPic5(fi3.FullName)
                                End If

                                ' Offset 4 uses the 59/27 pair. Start 10 sends the fourteenth
                                ' matching file here.
                                If iDispOrder = sameValueCount + 4 Then
                                    DispOneImagePic59(fi3.FullName)
                                    DispPic59toPic27(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 5 Then
                                    DispOneImagePic60(fi3.FullName)
                                    DispPic60toPic28(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 6 Then
                                    DispOneImagePic61(fi3.FullName)
                                    DispPic61toPic29(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 7 Then
                                    DispOneImagePic62(fi3.FullName)
                                    DispPic62toPic30(fi3.FullName)
                                End If

                                ' Offset 8 closes the nine-slot page. With start 10, that is the
                                ' eighteenth matching file.
                                If iDispOrder = sameValueCount + 8 Then
                                    DispOneImagePic63(fi3.FullName)
                                    DispPic63toPic31(fi3.FullName)
                                End If

                                iDispOrder = iDispOrder + 1

                            ' Sixteen slots, offsets 0 to 15.
                            Case "44"

                                ' Sixteen slots. The first nine tests are the same as those of
                                ' mode "33" in this branch.
                                If iDispOrder = sameValueCount Then
                                    DispOneImagePic2(fi3.FullName)
                                    DispPic2toPic1(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 1 Then
                                    DispOneImagePic6(fi3.FullName)
                                    DispPic6toPic3(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 2 Then
                                    DispOneImagePic7(fi3.FullName)
                                    DispPic7toPic4(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 3 Then
                                    DispOneImagePic8(fi3.FullName)
                                    DispPic8toPic5(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 4 Then
                                    DispOneImagePic59(fi3.FullName)
                                    DispPic59toPic27(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 5 Then
                                    DispOneImagePic60(fi3.FullName)
                                    DispPic60toPic28(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 6 Then
                                    DispOneImagePic61(fi3.FullName)
                                    DispPic61toPic29(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 7 Then
                                    DispOneImagePic62(fi3.FullName)
                                    DispPic62toPic30(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 8 Then
                                    DispOneImagePic63(fi3.FullName)
                                    DispPic63toPic31(fi3.FullName)
                                End If

                                ' Offset 9 uses 64/32. Start 17 sends the twenty-sixth matching
                                ' file here.
                                If iDispOrder = sameValueCount + 9 Then
                                    DispOneImagePic64(fi3.FullName)
                                    DispPic64toPic32(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 10 Then
                                    DispOneImagePic65(fi3.FullName)
                                    DispPic65toPic33(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 11 Then
                                    DispOneImagePic66(fi3.FullName)
                                    DispPic66toPic34(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 12 Then
                                    DispOneImagePic67(fi3.FullName)
                                    DispPic67toPic35(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 13 Then
                                    DispOneImagePic68(fi3.FullName)
                                    DispPic68toPic36(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 14 Then
                                    DispOneImagePic69(fi3.FullName)
                                    DispPic69toPic37(fi3.FullName)
                                End If

                                ' Offset 15, with the pair 70/38, is the last slot of this mode.
                                ' Start 17 ends the page at the thirty-second matching file.
                                If iDispOrder = sameValueCount + 15 Then
                                    DispOneImagePic70(fi3.FullName)
                                    DispPic70toPic38(fi3.FullName)
                                End If

                                iDispOrder = iDispOrder + 1

                            ' Twenty-five slots, offsets 0 to 24.
                            Case "55"

                                ' Twenty-five slots. Offsets 0 to 15 repeat mode "44" in this
                                ' branch.
                                If iDispOrder = sameValueCount Then
                                    DispOneImagePic2(fi3.FullName)
                                    DispPic2toPic1(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 1 Then
                                    DispOneImagePic6(fi3.FullName)
                                    DispPic6toPic3(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 2 Then
                                    DispOneImagePic7(fi3.FullName)
                                    DispPic7toPic4(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 3 Then
                                    DispOneImagePic8(fi3.FullName)
                                    DispPic8toPic5(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 4 Then
                                    DispOneImagePic59(fi3.FullName)
                                    DispPic59toPic27(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 5 Then
                                    DispOneImagePic60(fi3.FullName)
                                    DispPic60toPic28(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 6 Then
                                    DispOneImagePic61(fi3.FullName)
                                    DispPic61toPic29(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 7 Then
                                    DispOneImagePic62(fi3.FullName)
                                    DispPic62toPic30(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 8 Then
                                    DispOneImagePic63(fi3.FullName)
                                    DispPic63toPic31(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 9 Then
                                    DispOneImagePic64(fi3.FullName)
                                    DispPic64toPic32(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 10 Then
                                    DispOneImagePic65(fi3.FullName)
                                    DispPic65toPic33(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 11 Then
                                    DispOneImagePic66(fi3.FullName)
                                    DispPic66toPic34(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 12 Then
                                    DispOneImagePic67(fi3.FullName)
                                    DispPic67toPic35(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 13 Then
                                    DispOneImagePic68(fi3.FullName)
                                    DispPic68toPic36(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 14 Then
                                    DispOneImagePic69(fi3.FullName)
                                    DispPic69toPic37(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 15 Then
                                    DispOneImagePic70(fi3.FullName)
                                    DispPic70toPic38(fi3.FullName)
                                End If

                                ' Offset 16 uses 71/39. With start 26, this is the forty-second
                                ' matching file.
                                If iDispOrder = sameValueCount + 16 Then
                                    DispOneImagePic71(fi3.FullName)
                                    DispPic71toPic39(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 17 Then
                                    DispOneImagePic72(fi3.FullName)
                                    DispPic72toPic40(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 18 Then
                                    DispOneImagePic73(fi3.FullName)
                                    DispPic73toPic41(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 19 Then
                                    DispOneImagePic74(fi3.FullName)
                                    DispPic74toPic42(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 20 Then
                                    DispOneImagePic75(fi3.FullName)
                                    DispPic75toPic43(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 21 Then
                                    DispOneImagePic76(fi3.FullName)
                                    DispPic76toPic44(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 22 Then
                                    DispOneImagePic77(fi3.FullName)
                                    DispPic77toPic45(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 23 Then
                                    DispOneImagePic78(fi3.FullName)
                                    DispPic78toPic46(fi3.FullName)
                                End If

                                ' Offset 24, with the pair 79/47, is the last slot of this mode.
                                ' Start 26 ends the page at the fiftieth matching file.
                                If iDispOrder = sameValueCount + 24 Then
                                    DispOneImagePic79(fi3.FullName)
                                    DispPic79toPic47(fi3.FullName)
                                End If

                                ' The file is counted even when it fell outside the window, which
                                ' is what lets later matches reach the higher offsets.
                                iDispOrder = iDispOrder + 1

                            ' Thirty-six slots, offsets 0 to 35, ending with the pair 90/58.
                            Case "66"

                                ' Thirty-six slots. Offsets 0 to 24 repeat mode "55" in this
                                ' branch.
                                If iDispOrder = sameValueCount Then
                                    DispOneImagePic2(fi3.FullName)
                                    DispPic2toPic1(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 1 Then
                                    DispOneImagePic6(fi3.FullName)
                                    DispPic6toPic3(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 2 Then
                                    DispOneImagePic7(fi3.FullName)
                                    DispPic7toPic4(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 3 Then
                                    DispOneImagePic8(fi3.FullName)
                                    DispPic8toPic5(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 4 Then
                                    DispOneImagePic59(fi3.FullName)
                                    DispPic59toPic27(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 5 Then
                                    DispOneImagePic60(fi3.FullName)
                                    DispPic60toPic28(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 6 Then
                                    DispOneImagePic61(fi3.FullName)
                                    DispPic61toPic29(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 7 Then
                                    DispOneImagePic62(fi3.FullName)
                                    DispPic62toPic30(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 8 Then
                                    DispOneImagePic63(fi3.FullName)
                                    DispPic63toPic31(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 9 Then
                                    DispOneImagePic64(fi3.FullName)
                                    DispPic64toPic32(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 10 Then
                                    DispOneImagePic65(fi3.FullName)
                                    DispPic65toPic33(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 11 Then
                                    DispOneImagePic66(fi3.FullName)
                                    DispPic66toPic34(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 12 Then
                                    DispOneImagePic67(fi3.FullName)
                                    DispPic67toPic35(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 13 Then
                                    DispOneImagePic68(fi3.FullName)
                                    DispPic68toPic36(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 14 Then
                                    DispOneImagePic69(fi3.FullName)
                                    DispPic69toPic37(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 15 Then
                                    DispOneImagePic70(fi3.FullName)
                                    DispPic70toPic38(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 16 Then
                                    DispOneImagePic71(fi3.FullName)
                                    DispPic71toPic39(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 17 Then
                                    DispOneImagePic72(fi3.FullName)
                                    DispPic72toPic40(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 18 Then
                                    DispOneImagePic73(fi3.FullName)
                                    DispPic73toPic41(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 19 Then
                                    DispOneImagePic74(fi3.FullName)
                                    DispPic74toPic42(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 20 Then
                                    DispOneImagePic75(fi3.FullName)
                                    DispPic75toPic43(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 21 Then
                                    DispOneImagePic76(fi3.FullName)
                                    DispPic76toPic44(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 22 Then
                                    DispOneImagePic77(fi3.FullName)
                                    DispPic77toPic45(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 23 Then
                                    DispOneImagePic78(fi3.FullName)
                                    DispPic78toPic46(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 24 Then
                                    DispOneImagePic79(fi3.FullName)
                                    DispPic79toPic47(fi3.FullName)
                                End If

                                ' Offset 25 uses 80/48. With start 37, this is the sixty-second
                                ' matching file.
                                If iDispOrder = sameValueCount + 25 Then
                                    DispOneImagePic80(fi3.FullName)
                                    DispPic80toPic48(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 26 Then
                                    DispOneImagePic81(fi3.FullName)
                                    DispPic81toPic49(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 27 Then
                                    DispOneImagePic82(fi3.FullName)
                                    DispPic82toPic50(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 28 Then
                                    DispOneImagePic83(fi3.FullName)
                                    DispPic83toPic51(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 29 Then
                                    DispOneImagePic84(fi3.FullName)
                                    DispPic84toPic52(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 30 Then
                                    DispOneImagePic85(fi3.FullName)
                                    DispPic85toPic53(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 31 Then
                                    DispOneImagePic86(fi3.FullName)
                                    DispPic86toPic54(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 32 Then
                                    DispOneImagePic87(fi3.FullName)
                                    DispPic87toPic55(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 33 Then
                                    DispOneImagePic88(fi3.FullName)
                                    DispPic88toPic56(fi3.FullName)
                                End If

                                If iDispOrder = sameValueCount + 34 Then
                                    DispOneImagePic89(fi3.FullName)
                                    DispPic89toPic57(fi3.FullName)
                                End If

                                ' Offset 35 is the last slot of any mode. Start 37 ends the page
                                ' at the seventy-second matching file. With fewer matches, the top
                                ' slots get no Disp call.
                                If iDispOrder = sameValueCount + 35 Then
                                    DispOneImagePic90(fi3.FullName)
                                    DispPic90toPic58(fi3.FullName)
                                End If

                                ' The loop goes on to the end of the folder even after all 36
                                ' slots are filled, running the extension, padding, prefix and
                                ' mode tests for each remaining file.
                                iDispOrder = iDispOrder + 1
                        End Select

                    End If

                Next

        End Select
    End Sub

End Class
