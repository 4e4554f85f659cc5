Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves one page forward. It adds the grid's image count to the start number, limits it to
    ''' TextBox2, clears the slots, then lists the folder again and draws the images numbered from
    ''' the new start. Example with mode "33", start 1 and TextBox2 at 20: the first click gives 10
    ''' and draws images 10 to 18. The next gives 19 and draws only images 19 and 20. After that 28
    ''' is limited to 20, so only image 20 is drawn.
    ''' </summary>
    Public Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The start for the new page is built here from TextBox1 and the step, then limited by
        ' TextBox2. An unmatched mode leaves it at 0, so such a click with TextBox2 at 20 writes 0
        ' to TextBox1. The drawing loop below also finds no table for that mode, so the page ends
        ' up holding only what the two clear calls leave.
        Dim iValue As Integer
        ' The step per mode equals the grid's slot count (1, 4, 9, 16, 25 or 36), so the next page
        ' starts right after the last image shown. A mode outside this list leaves iValue at 0.
        Select Case gstrMode
            ' Each mode literal here must also appear, with the same slot count, in both drawing
            ' tables below. A mode added only here would move the start but draw nothing. A mode
            ' added only to the tables would draw from a start of 0 or less, because iValue stays
            ' 0 before the TextBox2 limit.
            Case "11"
                ' Appending "" turns a Nothing Text into an empty string. Val then gives 0 for
                ' text with no leading number. Val returns a Double, so an entry of 2.6 gives 3.6,
                ' which is rounded to 4 when stored in the Integer.
                iValue = Val(TextBox1.Text & "") + 1
            ' Example: TextBox1 at 1 gives 5. With TextBox2 at 20, the page shows images 5 to 8,
            ' right after images 1 to 4 of a page that started at 1.
            Case "22"
                ' A negative entry is used as it stands: TextBox1 at −10 gives −6. The drawing
                ' loop numbers images from 1, so no image matches offsets −6 to −3 and the page
                ' stays as the clears left it. A value outside the Integer range makes the
                ' conversion throw an OverflowException.
                iValue = Val(TextBox1.Text & "") + 4
            ' Example: TextBox1 at 10 gives 19, the first number after images 10 to 18 of the page
            ' that started at 10.
            Case "33"
                ' The conversion to Integer rounds halves to the even neighbour. An entry of 0.5
                ' gives 9.5, stored as 10, and an entry of 1.5 gives 10.5, also stored as 10. Two
                ' different entries can therefore lead to the same start.
                iValue = Val(TextBox1.Text & "") + 9
            ' Example: TextBox1 at 1 gives 17. When TextBox2 is above 17 and the folder holds at
            ' least 32 images, the next page shows images 17 to 32.
            Case "44"
                ' Val stops at the first character it cannot read, so an entry such as "12abc"
                ' counts as 12 and gives 28.
                iValue = Val(TextBox1.Text & "") + 16
            ' Example: TextBox1 at 26 gives 51. With TextBox2 at 40, the start is limited to 40,
            ' so images are drawn from number 40 onward, and image 40 alone when the folder holds
            ' 40 images.
            Case "55"
                ' Val also reads a "&H" prefix as hexadecimal, so an entry of "&H10" counts as 16
                ' and gives 41.
                iValue = Val(TextBox1.Text & "") + 25
            ' Example: TextBox1 at 1 gives 37, so a page of 36 images is followed by the next 36
            ' with no overlap.
            Case "66"
                ' Val skips spaces inside the digits, so an entry of " 1 0" reads as 10 and gives
                ' 46.
                iValue = Val(TextBox1.Text & "") + 36
        End Select
        ' Limiting the start keeps the last page on the last image rather than past it. Example
        ' with mode "22", TextBox1 at 9 and TextBox2 at 10: 9 + 4 = 13, which is at least 10, so
        ' the start becomes 10 and only one image is drawn. Further clicks stay at 10. An empty
        ' TextBox2 reads as 0, which forces the start to 0 for any sum of 0 or more.
        If iValue >= Val(TextBox2.Text & "") Then
            ' The comparison above uses the unrounded Double from Val. With TextBox2 at 10.4, a
            ' sum of 10 fails the test and stays 10. A sum of 11 passes it and is replaced by
            ' 10.4, which is stored as 10.
            iValue = Val(TextBox2.Text & "")
        End If

        ' The new start is written back before drawing so the next click continues from it.
        ' iLimitCount is read from the same text, so it equals iValue.
        TextBox1.Text = iValue
        ' iCount is the number of the file being looked at, counting only files that have passed
        ' the filters. It is set to 1 before the listing, so numbering restarts on every click.
        Dim iCount As Integer
        ' iLimitCount is the first image number of the page. Every slot test below compares iCount
        ' with it plus a fixed offset, so this value alone decides which images the loop draws.
        Dim iLimitCount As Integer
        ' Image numbers start at 1 and are given only to files that pass the filters, so skipped
        ' files never take a number. A start of 0 leaves the first slot empty because no image is
        ' numbered 0. The other slots then take images 1 onward, one place earlier than usual.
        iCount = 1
        ' Example with mode "44", TextBox1 at 10 and TextBox2 at 20: 26 is limited to 20, and
        ' TextBox1 then shows 20. The loop draws image 20 in the first slot and any images
        ' numbered 21 to 35 in the slots that follow.
        iLimitCount = Val(TextBox1.Text & "")

        ' Both clears run before any slot is drawn. The loop writes only to slots it has an image
        ' for, so on a short last page the remaining slots keep whatever these calls leave.
        ClearPicBox()
        ' The clears run even when the mode matches no table, and both run before the folder is
        ' listed. If GetFiles throws, the page is therefore already cleared, while TextBox1
        ' already holds the new start.
        ClearPicBoxSecnd()

        ' Only indexes 1 and 2 are used: the padded name and its 8-character prefix.
        Dim astrSplit(10) As String
        ' The folder path is fixed. GetFiles throws if the folder does not exist.
        Dim objDirectoryInfo As New DirectoryInfo(ToaFolder("bmpimage"))

        ' fInfo is shared by both loops below, and For Each assigns it each FileInfo that GetFiles
        ' returns. GetFiles with no pattern lists only the files in this folder, not those in
        ' subfolders, so an image in a subfolder is never numbered.
        Dim fInfo As System.IO.FileInfo
        ' The all-photos literal must equal the selection text exactly. Every other value,
        ' including an empty one, goes to the date branch.
        Select Case gstrSelectedDate
            ' In this branch the start in TextBox1 counts every image file in the folder. A switch
            ' between this branch and the date branch keeps TextBox1 unchanged, so the same number
            ' then counts a different set of files.
            Case "全ての写真"
                ' The folder is listed afresh on every click, and GetFiles does not promise any
                ' order. An image's number therefore follows the listing order and shifts when
                ' files are added or removed between clicks.
                For Each fInfo In objDirectoryInfo.GetFiles()

                    '拡張子取得
                    Select Case fInfo.Extension
                        ' Only these six spellings pass. Types such as .jpeg or .gif are skipped
                        ' without taking a number.
                        Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                        ' The matching case has no statements. Reaching it simply lets execution
                        ' fall through to the mode table after End Select.
                        Case Else
                            ' Continue For jumps past the mode table, so iCount is not touched. A
                            ' folder of 30 files that includes 3 non-images numbers the other 27
                            ' as 1 to 27, in listing order.
                            Continue For
                    End Select
                    ' Image number iLimitCount + k goes to slot k, for k from 0 to step − 1. An
                    ' unmatched mode draws nothing and numbers nothing.
                    Select Case gstrMode
                        ' With one slot and a step of 1, each click moves exactly one image until
                        ' the TextBox2 limit is reached. In this mode the number in TextBox1 is
                        ' the number of the image shown.
                        Case "11"
                            ' One slot: only the image numbered iLimitCount is drawn.
                            If iCount = iLimitCount Then
                                ' FullName is the absolute path, so the value passed does not
                                ' depend on the current directory. Both calls receive the same
                                ' path, and the pair is called in this order in every slot of both
                                ' tables.
                                Call DispOneImagePic2(fInfo.FullName)
                                ' These two calls run at most once per click, because iCount
                                ' equals iLimitCount for only one file in the listing.
                                Call DispPic2toPic1(fInfo.FullName)
                            End If

                            ' The counter advances for every image that passes the filter, drawn
                            ' or not. The loop keeps going through the whole listing after the
                            ' page is full, so a large folder is walked to the end on every click.
                            iCount = iCount + 1
                        ' 4 slots at offsets 0 to 3. This count must match the step of 4 above.
                        Case "22"
                            ' Only one of the tests in this case can hold for a given file,
                            ' because the offsets differ. Every test is still evaluated for each
                            ' file that reaches this case.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            ' Each slot draws into PicN and then calls the matching DispPicNtoPicM
                            ' with the same path. The first four slots pair Pic2 with Pic1, Pic6
                            ' with Pic3, Pic7 with Pic4 and Pic8 with Pic5. From Pic59 on, M is N
                            ' − 32, so Pic59 pairs with Pic27 and Pic90 with Pic58.
                            If iCount = iLimitCount + 1 Then
                                ' Example with start 5: image 6 lands here, the second slot of the
                                ' 2×2 layout.
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            ' Example with start 5: image 7 lands here. If only 6 images pass the
                            ' filters, this test never holds, and the slot keeps what ClearPicBox
                            ' or ClearPicBoxSecnd left.
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            ' The last offset, 3, is one below the step of 4, so pages neither
                            ' overlap nor skip images. A start of 5 shows 5 to 8, and the next
                            ' start of 9 shows 9 to 12.
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            ' The counter advances after the slot tests, so the current file is
                            ' tested with its own number. If this line ran before the tests, the
                            ' image numbered one below the start would appear in the first slot
                            ' and every other image would move one slot later.
                            iCount = iCount + 1
                        ' 9 slots at offsets 0 to 8: the four 2×2 slots plus Pic59 to Pic63. Each
                        ' larger grid reuses every slot of the smaller one in the same order.
                        Case "33"
                            ' Example with start 10: images 10 to 13 fill the first four slots
                            ' exactly as in mode "22", and images 14 to 18 go to Pic59 to Pic63.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            ' Offset 4 is the first slot not used by the 2×2 grid.
                            If iCount = iLimitCount + 4 Then
                                ' Example with start 1: image 5 lands here, the fifth slot of the
                                ' page.
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                ' Example with start 19: image 24 lands here.
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            ' Example with start 1: image 8 lands here.
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            ' Offset 8 is the last in this case and matches the step of 9. A start
                            ' of 10 ends with image 18 here, and the next click starts at 19.
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If

                            ' If the folder has fewer images than the start, iCount never reaches
                            ' iLimitCount and every slot stays cleared. For example, 7 images with
                            ' a start of 10 draw nothing.
                            iCount = iCount + 1
                        ' 16 slots at offsets 0 to 15: the 3×3 slots plus Pic64 to Pic70.
                        Case "44"
                            ' Example with start 17: images 17 to 20 go to the four 2×2 slots,
                            ' images 21 to 25 to Pic59 to Pic63, and images 26 to 32 to Pic64 to
                            ' Pic70.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 4 Then
                                ' Example with start 17: image 21 lands here.
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If
                            ' Offset 9 is the first slot not used by the 3×3 grid.
                            If iCount = iLimitCount + 9 Then
                                ' Example with start 1: image 10 lands here, the first slot beyond
                                ' the 3×3 layout.
                                Call DispOneImagePic64(fInfo.FullName)
                                Call DispPic64toPic32(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 10 Then
                                Call DispOneImagePic65(fInfo.FullName)
                                Call DispPic65toPic33(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 11 Then
                                Call DispOneImagePic66(fInfo.FullName)
                                Call DispPic66toPic34(fInfo.FullName)
                            End If
                            ' Example with start 17: image 29 lands here.
                            If iCount = iLimitCount + 12 Then
                                Call DispOneImagePic67(fInfo.FullName)
                                Call DispPic67toPic35(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 13 Then
                                Call DispOneImagePic68(fInfo.FullName)
                                Call DispPic68toPic36(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 14 Then
                                Call DispOneImagePic69(fInfo.FullName)
                                Call DispPic69toPic37(fInfo.FullName)
                            End If
                            ' Offset 15 is the last in this case, one below the step of 16. A
                            ' start of 17 ends with image 32 here.
                            If iCount = iLimitCount + 15 Then
                                Call DispOneImagePic70(fInfo.FullName)
                                Call DispPic70toPic38(fInfo.FullName)
                            End If

                            ' Images numbered past iLimitCount + 15 still advance the counter but
                            ' match no test. They are counted and never drawn on this page.
                            iCount = iCount + 1
                        ' 25 slots at offsets 0 to 24: the 4×4 slots plus Pic71 to Pic79.
                        Case "55"
                            ' Example with start 26: images 26 to 29 fill the 2×2 slots, 30 to 34
                            ' go to Pic59 to Pic63, 35 to 41 to Pic64 to Pic70, and 42 to 50 to
                            ' Pic71 to Pic79.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            ' Example with start 26: image 30 lands here.
                            If iCount = iLimitCount + 4 Then
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 9 Then
                                Call DispOneImagePic64(fInfo.FullName)
                                Call DispPic64toPic32(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 10 Then
                                Call DispOneImagePic65(fInfo.FullName)
                                Call DispPic65toPic33(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 11 Then
                                Call DispOneImagePic66(fInfo.FullName)
                                Call DispPic66toPic34(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 12 Then
                                Call DispOneImagePic67(fInfo.FullName)
                                Call DispPic67toPic35(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 13 Then
                                Call DispOneImagePic68(fInfo.FullName)
                                Call DispPic68toPic36(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 14 Then
                                Call DispOneImagePic69(fInfo.FullName)
                                Call DispPic69toPic37(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 15 Then
                                Call DispOneImagePic70(fInfo.FullName)
                                Call DispPic70toPic38(fInfo.FullName)
                            End If
                            ' Offset 16 is the first slot not used by the 4×4 grid.
                            If iCount = iLimitCount + 16 Then
                                ' Example with start 1: image 17 lands here, the first slot beyond
                                ' the 4×4 layout.
                                Call DispOneImagePic71(fInfo.FullName)
                                Call DispPic71toPic39(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 17 Then
                                Call DispOneImagePic72(fInfo.FullName)
                                Call DispPic72toPic40(fInfo.FullName)
                            End If

                            ' Example with start 26: image 44 lands here.
                            If iCount = iLimitCount + 18 Then
                                Call DispOneImagePic73(fInfo.FullName)
                                Call DispPic73toPic41(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 19 Then
                                Call DispOneImagePic74(fInfo.FullName)
                                Call DispPic74toPic42(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 20 Then
                                Call DispOneImagePic75(fInfo.FullName)
                                Call DispPic75toPic43(fInfo.FullName)
                            End If
                            ' Example with start 51: image 72 lands here.
                            If iCount = iLimitCount + 21 Then
                                Call DispOneImagePic76(fInfo.FullName)
                                Call DispPic76toPic44(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 22 Then
                                Call DispOneImagePic77(fInfo.FullName)
                                Call DispPic77toPic45(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 23 Then
                                Call DispOneImagePic78(fInfo.FullName)
                                Call DispPic78toPic46(fInfo.FullName)
                            End If
                            ' Offset 24 is the last in this case, one below the step of 25. A
                            ' start of 26 ends with image 50 here, and the next click starts at
                            ' 51.
                            If iCount = iLimitCount + 24 Then
                                Call DispOneImagePic79(fInfo.FullName)
                                Call DispPic79toPic47(fInfo.FullName)
                            End If

                            ' A file numbered below the start is counted here without being drawn.
                            ' The loop must pass every earlier image before it reaches the page,
                            ' so a start of 51 means 50 images are counted first.
                            iCount = iCount + 1
                        ' 36 slots at offsets 0 to 35: the 5×5 slots plus Pic80 to Pic90.
                        Case "66"
                            ' Example with start 37: images 37 to 40 fill the 2×2 slots, and
                            ' images 62 to 72 go to Pic80 to Pic90.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 4 Then
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 9 Then
                                Call DispOneImagePic64(fInfo.FullName)
                                Call DispPic64toPic32(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 10 Then
                                Call DispOneImagePic65(fInfo.FullName)
                                Call DispPic65toPic33(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 11 Then
                                Call DispOneImagePic66(fInfo.FullName)
                                Call DispPic66toPic34(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 12 Then
                                Call DispOneImagePic67(fInfo.FullName)
                                Call DispPic67toPic35(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 13 Then
                                Call DispOneImagePic68(fInfo.FullName)
                                Call DispPic68toPic36(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 14 Then
                                Call DispOneImagePic69(fInfo.FullName)
                                Call DispPic69toPic37(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 15 Then
                                Call DispOneImagePic70(fInfo.FullName)
                                Call DispPic70toPic38(fInfo.FullName)
                            End If
                            ' Example with start 37: image 53 lands here.
                            If iCount = iLimitCount + 16 Then
                                Call DispOneImagePic71(fInfo.FullName)
                                Call DispPic71toPic39(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 17 Then
                                Call DispOneImagePic72(fInfo.FullName)
                                Call DispPic72toPic40(fInfo.FullName)
                            End If

                            ' Example with start 1: image 19 lands here.
                            If iCount = iLimitCount + 18 Then
                                Call DispOneImagePic73(fInfo.FullName)
                                Call DispPic73toPic41(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 19 Then
                                Call DispOneImagePic74(fInfo.FullName)
                                Call DispPic74toPic42(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 20 Then
                                Call DispOneImagePic75(fInfo.FullName)
                                Call DispPic75toPic43(fInfo.FullName)
                            End If
                            ' Example with start 37: image 58 lands here.
                            If iCount = iLimitCount + 21 Then
                                Call DispOneImagePic76(fInfo.FullName)
                                Call DispPic76toPic44(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 22 Then
                                Call DispOneImagePic77(fInfo.FullName)
                                Call DispPic77toPic45(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 23 Then
                                Call DispOneImagePic78(fInfo.FullName)
                                Call DispPic78toPic46(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 24 Then
                                Call DispOneImagePic79(fInfo.FullName)
                                Call DispPic79toPic47(fInfo.FullName)
                            End If

                            ' Offset 25 is the first slot not used by the 5×5 grid.
                            If iCount = iLimitCount + 25 Then
                                ' Example with start 1: image 26 lands here, the first slot beyond
                                ' the 5×5 layout.
                                Call DispOneImagePic80(fInfo.FullName)
                                Call DispPic80toPic48(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 26 Then
                                Call DispOneImagePic81(fInfo.FullName)
                                Call DispPic81toPic49(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 27 Then
                                Call DispOneImagePic82(fInfo.FullName)
                                Call DispPic82toPic50(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 28 Then
                                Call DispOneImagePic83(fInfo.FullName)
                                Call DispPic83toPic51(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 29 Then
                                Call DispOneImagePic84(fInfo.FullName)
                                Call DispPic84toPic52(fInfo.FullName)
                            End If
                            ' Example with start 37: image 67 lands here.
                            If iCount = iLimitCount + 30 Then
                                Call DispOneImagePic85(fInfo.FullName)
                                Call DispPic85toPic53(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 31 Then
                                Call DispOneImagePic86(fInfo.FullName)
                                Call DispPic86toPic54(fInfo.FullName)
                            End If
                            ' Example with start 1: image 33 lands here.
                            If iCount = iLimitCount + 32 Then
                                Call DispOneImagePic87(fInfo.FullName)
                                Call DispPic87toPic55(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 33 Then
                                Call DispOneImagePic88(fInfo.FullName)
                                Call DispPic88toPic56(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 34 Then
                                Call DispOneImagePic89(fInfo.FullName)
                                Call DispPic89toPic57(fInfo.FullName)
                            End If
                            ' Offset 35 is the last in this case, one below the step of 36. A
                            ' start of 37 ends with image 72 here, and the next click starts at
                            ' 73.
                            If iCount = iLimitCount + 35 Then
                                Call DispOneImagePic90(fInfo.FullName)
                                Call DispPic90toPic58(fInfo.FullName)
                            End If
                            ' This is the last statement for a file in mode "66". Once it runs,
                            ' the loop moves to the next file in the listing.
                            iCount = iCount + 1
                    End Select

                Next
            ' Date branch. It uses the same numbering and the same slot tables as the all-photos
            ' branch, but applies them only to images whose name starts with the selected key. Any
            ' change to one branch's table must be made in the other as well.
            Case Else

                ' The folder is listed again here, with the same ordering caveat as the all-photos
                ' branch.
                For Each fInfo In objDirectoryInfo.GetFiles()


                    '拡張子取得
                    Select Case fInfo.Extension
                        ' The same six spellings as in the all-photos branch.
                        Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                        ' As in the all-photos branch, the matching case is empty. Execution
                        ' continues after End Select, here to the name prefix test.
                        Case Else
                            ' The extension test runs before the prefix is built. A file whose
                            ' prefix matches the key but whose extension is not listed is
                            ' therefore never numbered.
                            Continue For
                    End Select

                    ' Appending 17 characters makes the string at least 17 long, so an 8-character
                    ' left part always exists. Example: "abc.png" has 7 characters and gives the
                    ' prefix "abc.pngA".
                    astrSplit(1) = fInfo.Name & "AAAAAAAAAAAAAAAAA"
                    '左から
                    astrSplit(2) = GetLeftString(astrSplit(1), 8)

                    ' Non-matching files are skipped before numbering. In this branch the start
                    ' number in TextBox1 therefore counts only the images for the selected key.
                    If astrSplit(2) <> gstrSelectedDate Then Continue For


                    ' This table must stay identical to the one in the all-photos branch. Only the
                    ' set of files being numbered differs.
                    Select Case gstrMode
                        ' One slot, as in the all-photos branch.
                        Case "11"
                            ' Example: if only three files in the listing carry the key, a start
                            ' of 2 draws the second of them, whatever other files come between
                            ' them.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If

                            ' The counter advances only for images carrying the selected key.
                            iCount = iCount + 1
                        ' 4 slots at offsets 0 to 3, matching the step of 4.
                        Case "22"
                            ' Example with start 5: the fifth to eighth files carrying the key
                            ' fill the four slots. Files with other keys between them do not
                            ' change which slots these files land in.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            ' The second key file of the page lands here. With start 5, that is
                            ' the 6th file carrying the key.
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            ' If fewer than four key files remain from the start, the remaining
                            ' slots keep what the clears left. With 6 key files and start 5, only
                            ' the first two slots are drawn.
                            iCount = iCount + 1
                        ' 9 slots at offsets 0 to 8, matching the step of 9.
                        Case "33"
                            ' Example with start 10: the 10th to 18th files carrying the key are
                            ' drawn, in the same slot order as in the all-photos branch.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            ' Offset 4 is the first slot not used by the 2×2 layout, as in the
                            ' all-photos table.
                            If iCount = iLimitCount + 4 Then
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            ' Offset 8 is the last in this case. With start 10, it receives the
                            ' 18th file carrying the key.
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If

                            ' If the key matches no file, iCount stays at 1 through the whole
                            ' listing and nothing is drawn. The cleared page then stays, while
                            ' TextBox1 keeps the new start.
                            iCount = iCount + 1
                        ' 16 slots at offsets 0 to 15, matching the step of 16.
                        Case "44"
                            ' Example with start 1: the first 16 files carrying the key are drawn,
                            ' and the 10th of them goes to Pic64.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 4 Then
                                ' Example with start 17: the 21st key file lands here.
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If
                            ' Offset 9 begins the slots beyond the 3×3 layout. A start of 17 puts
                            ' the 26th key file here.
                            If iCount = iLimitCount + 9 Then
                                Call DispOneImagePic64(fInfo.FullName)
                                Call DispPic64toPic32(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 10 Then
                                Call DispOneImagePic65(fInfo.FullName)
                                Call DispPic65toPic33(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 11 Then
                                Call DispOneImagePic66(fInfo.FullName)
                                Call DispPic66toPic34(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 12 Then
                                Call DispOneImagePic67(fInfo.FullName)
                                Call DispPic67toPic35(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 13 Then
                                Call DispOneImagePic68(fInfo.FullName)
                                Call DispPic68toPic36(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 14 Then
                                Call DispOneImagePic69(fInfo.FullName)
                                Call DispPic69toPic37(fInfo.FullName)
                            End If
                            ' Offset 15 closes this case. A start of 17 puts the 32nd key file
                            ' here, and the next click starts at 33.
                            If iCount = iLimitCount + 15 Then
                                Call DispOneImagePic70(fInfo.FullName)
                                Call DispPic70toPic38(fInfo.FullName)
                            End If

                            ' The increment sits inside each mode case. A mode with no case here
                            ' leaves iCount at 1, but it also draws nothing, so the count has no
                            ' effect for it.
                            iCount = iCount + 1
                        ' 25 slots at offsets 0 to 24, matching the step of 25.
                        Case "55"
                            ' Example with start 26: the 26th to 50th key files fill the 25 slots,
                            ' and the 42nd of them goes to Pic71.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 4 Then
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            ' Example with start 26: the 31st key file lands here.
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 9 Then
                                Call DispOneImagePic64(fInfo.FullName)
                                Call DispPic64toPic32(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 10 Then
                                Call DispOneImagePic65(fInfo.FullName)
                                Call DispPic65toPic33(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 11 Then
                                Call DispOneImagePic66(fInfo.FullName)
                                Call DispPic66toPic34(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 12 Then
                                Call DispOneImagePic67(fInfo.FullName)
                                Call DispPic67toPic35(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 13 Then
                                Call DispOneImagePic68(fInfo.FullName)
                                Call DispPic68toPic36(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 14 Then
                                Call DispOneImagePic69(fInfo.FullName)
                                Call DispPic69toPic37(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 15 Then
                                Call DispOneImagePic70(fInfo.FullName)
                                Call DispPic70toPic38(fInfo.FullName)
                            End If
                            ' Offset 16 begins the slots beyond the 4×4 layout, matching the
                            ' all-photos table.
                            If iCount = iLimitCount + 16 Then
                                Call DispOneImagePic71(fInfo.FullName)
                                Call DispPic71toPic39(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 17 Then
                                Call DispOneImagePic72(fInfo.FullName)
                                Call DispPic72toPic40(fInfo.FullName)
                            End If

                            If iCount = iLimitCount + 18 Then
                                Call DispOneImagePic73(fInfo.FullName)
                                Call DispPic73toPic41(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 19 Then
                                Call DispOneImagePic74(fInfo.FullName)
                                Call DispPic74toPic42(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 20 Then
                                Call DispOneImagePic75(fInfo.FullName)
                                Call DispPic75toPic43(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 21 Then
                                Call DispOneImagePic76(fInfo.FullName)
                                Call DispPic76toPic44(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 22 Then
                                Call DispOneImagePic77(fInfo.FullName)
                                Call DispPic77toPic45(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 23 Then
                                Call DispOneImagePic78(fInfo.FullName)
                                Call DispPic78toPic46(fInfo.FullName)
                            End If
                            ' Offset 24 closes this case. A start of 26 puts the 50th key file
                            ' here.
                            If iCount = iLimitCount + 24 Then
                                Call DispOneImagePic79(fInfo.FullName)
                                Call DispPic79toPic47(fInfo.FullName)
                            End If

                            ' After the last key file of the page, the loop still reads the rest
                            ' of the listing and applies the extension and prefix tests to each
                            ' remaining file.
                            iCount = iCount + 1
                        ' 36 slots at offsets 0 to 35, matching the step of 36.
                        Case "66"
                            ' Example with start 37: the 37th to 72nd key files fill the 36 slots,
                            ' and the 62nd of them goes to Pic80.
                            If iCount = iLimitCount Then
                                Call DispOneImagePic2(fInfo.FullName)
                                Call DispPic2toPic1(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 1 Then
                                Call DispOneImagePic6(fInfo.FullName)
                                Call DispPic6toPic3(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 2 Then
                                Call DispOneImagePic7(fInfo.FullName)
                                Call DispPic7toPic4(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 3 Then
                                Call DispOneImagePic8(fInfo.FullName)
                                Call DispPic8toPic5(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 4 Then
                                Call DispOneImagePic59(fInfo.FullName)
                                Call DispPic59toPic27(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 5 Then
                                Call DispOneImagePic60(fInfo.FullName)
                                Call DispPic60toPic28(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 6 Then
                                Call DispOneImagePic61(fInfo.FullName)
                                Call DispPic61toPic29(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 7 Then
                                Call DispOneImagePic62(fInfo.FullName)
                                Call DispPic62toPic30(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 8 Then
                                Call DispOneImagePic63(fInfo.FullName)
                                Call DispPic63toPic31(fInfo.FullName)
                            End If
                            ' Example with start 37: the 46th key file lands here.
                            If iCount = iLimitCount + 9 Then
                                Call DispOneImagePic64(fInfo.FullName)
                                Call DispPic64toPic32(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 10 Then
                                Call DispOneImagePic65(fInfo.FullName)
                                Call DispPic65toPic33(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 11 Then
                                Call DispOneImagePic66(fInfo.FullName)
                                Call DispPic66toPic34(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 12 Then
                                Call DispOneImagePic67(fInfo.FullName)
                                Call DispPic67toPic35(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 13 Then
                                Call DispOneImagePic68(fInfo.FullName)
                                Call DispPic68toPic36(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 14 Then
                                Call DispOneImagePic69(fInfo.FullName)
                                Call DispPic69toPic37(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 15 Then
                                Call DispOneImagePic70(fInfo.FullName)
                                Call DispPic70toPic38(fInfo.FullName)
                            End If
                            ' Example with start 1: the 17th key file lands here.
                            If iCount = iLimitCount + 16 Then
                                Call DispOneImagePic71(fInfo.FullName)
                                Call DispPic71toPic39(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 17 Then
                                Call DispOneImagePic72(fInfo.FullName)
                                Call DispPic72toPic40(fInfo.FullName)
                            End If

                            ' Example with start 1: the 19th key file lands here.
                            If iCount = iLimitCount + 18 Then
                                Call DispOneImagePic73(fInfo.FullName)
                                Call DispPic73toPic41(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 19 Then
                                Call DispOneImagePic74(fInfo.FullName)
                                Call DispPic74toPic42(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 20 Then
                                Call DispOneImagePic75(fInfo.FullName)
                                Call DispPic75toPic43(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 21 Then
                                Call DispOneImagePic76(fInfo.FullName)
                                Call DispPic76toPic44(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 22 Then
                                Call DispOneImagePic77(fInfo.FullName)
                                Call DispPic77toPic45(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 23 Then
                                Call DispOneImagePic78(fInfo.FullName)
                                Call DispPic78toPic46(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 24 Then
                                Call DispOneImagePic79(fInfo.FullName)
                                Call DispPic79toPic47(fInfo.FullName)
                            End If

                            ' Offset 25 begins the slots beyond the 5×5 layout, matching the
                            ' all-photos table.
                            If iCount = iLimitCount + 25 Then
                                Call DispOneImagePic80(fInfo.FullName)
                                Call DispPic80toPic48(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 26 Then
                                Call DispOneImagePic81(fInfo.FullName)
                                Call DispPic81toPic49(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 27 Then
                                Call DispOneImagePic82(fInfo.FullName)
                                Call DispPic82toPic50(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 28 Then
                                Call DispOneImagePic83(fInfo.FullName)
                                Call DispPic83toPic51(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 29 Then
                                Call DispOneImagePic84(fInfo.FullName)
                                Call DispPic84toPic52(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 30 Then
                                Call DispOneImagePic85(fInfo.FullName)
                                Call DispPic85toPic53(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 31 Then
                                Call DispOneImagePic86(fInfo.FullName)
                                Call DispPic86toPic54(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 32 Then
                                Call DispOneImagePic87(fInfo.FullName)
                                Call DispPic87toPic55(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 33 Then
                                Call DispOneImagePic88(fInfo.FullName)
                                Call DispPic88toPic56(fInfo.FullName)
                            End If
                            If iCount = iLimitCount + 34 Then
                                Call DispOneImagePic89(fInfo.FullName)
                                Call DispPic89toPic57(fInfo.FullName)
                            End If
                            ' Offset 35 closes this case. With start 37 it receives the 72nd key
                            ' file, and the next click computes 73 before the TextBox2 limit is
                            ' applied.
                            If iCount = iLimitCount + 35 Then
                                Call DispOneImagePic90(fInfo.FullName)
                                Call DispPic90toPic58(fInfo.FullName)
                            End If
                            ' This increment ends the work for a key file in mode "66". The loop
                            ' then reads the next file, and after the last one the method returns
                            ' without writing TextBox1 again.
                            iCount = iCount + 1
                    End Select
                Next
        End Select
    End Sub
End Class
