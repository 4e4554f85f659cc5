' Copies a picture into the tempimage folder and shows how many files that folder now holds. The
' picture slot name plus the base number in TextBox1 give a 1-based position. That position is
' counted through the image files of the bmpimage folder, either all of them or only those whose
' first eight characters equal gstrSelectedDate. Every file in gstrOrigPath whose name occurs
' inside the chosen file name is then copied with a timestamp prefix.
Imports System.IO
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox

    Public Sub CopyFilesTotempimage(ByVal pstrPicNo As String)

        Dim dir1 As DirectoryInfo
        Dim intTempPicNo As Integer = 0
        Dim k As Integer

        ' Each slot name maps to an offset from the base. For example, with TextBox1 = "5", Pic05
        ' gives 5 + 3 = 8, so the eighth matching image file is chosen. Slot names not listed,
        ' including Pic02, leave the position at 0.
        Select Case pstrPicNo
            Case Is = "Pic01"
                intTempPicNo = Val(TextBox1.Text & "")
            Case Is = "Pic03"
                intTempPicNo = Val(TextBox1.Text & "") + 1
            Case Is = "Pic04"
                intTempPicNo = Val(TextBox1.Text & "") + 2
            Case Is = "Pic05"
                intTempPicNo = Val(TextBox1.Text & "") + 3
            Case Is = "Pic27"
                intTempPicNo = Val(TextBox1.Text & "") + 4
            Case Is = "Pic28"
                intTempPicNo = Val(TextBox1.Text & "") + 5
            Case Is = "Pic29"
                intTempPicNo = Val(TextBox1.Text & "") + 6
            Case Is = "Pic30"
                intTempPicNo = Val(TextBox1.Text & "") + 7
            Case Is = "Pic31"
                intTempPicNo = Val(TextBox1.Text & "") + 8
            Case Is = "Pic32"
                intTempPicNo = Val(TextBox1.Text & "") + 9
            Case Is = "Pic33"
                intTempPicNo = Val(TextBox1.Text & "") + 10
            Case Is = "Pic34"
                intTempPicNo = Val(TextBox1.Text & "") + 11
            Case Is = "Pic35"
                intTempPicNo = Val(TextBox1.Text & "") + 12
            Case Is = "Pic36"
                intTempPicNo = Val(TextBox1.Text & "") + 13
            Case Is = "Pic37"
                intTempPicNo = Val(TextBox1.Text & "") + 14
            Case Is = "Pic38"
                intTempPicNo = Val(TextBox1.Text & "") + 15
            Case Is = "Pic39"
                intTempPicNo = Val(TextBox1.Text & "") + 16
            Case Is = "Pic40"
                intTempPicNo = Val(TextBox1.Text & "") + 17
            Case Is = "Pic41"
                intTempPicNo = Val(TextBox1.Text & "") + 18
            Case Is = "Pic42"
                intTempPicNo = Val(TextBox1.Text & "") + 19
            Case Is = "Pic43"
                intTempPicNo = Val(TextBox1.Text & "") + 20
            Case Is = "Pic44"
                intTempPicNo = Val(TextBox1.Text & "") + 21
            Case Is = "Pic45"
                intTempPicNo = Val(TextBox1.Text & "") + 22
            Case Is = "Pic46"
                intTempPicNo = Val(TextBox1.Text & "") + 23
            Case Is = "Pic47"
                intTempPicNo = Val(TextBox1.Text & "") + 24
            Case Is = "Pic48"
                intTempPicNo = Val(TextBox1.Text & "") + 25
            Case Is = "Pic49"
                intTempPicNo = Val(TextBox1.Text & "") + 26
            Case Is = "Pic50"
                intTempPicNo = Val(TextBox1.Text & "") + 27
            Case Is = "Pic51"
                intTempPicNo = Val(TextBox1.Text & "") + 28
            Case Is = "Pic52"
                intTempPicNo = Val(TextBox1.Text & "") + 29
            Case Is = "Pic53"
                intTempPicNo = Val(TextBox1.Text & "") + 30
            Case Is = "Pic54"
                intTempPicNo = Val(TextBox1.Text & "") + 31
            Case Is = "Pic55"
                intTempPicNo = Val(TextBox1.Text & "") + 32
            Case Is = "Pic56"
                intTempPicNo = Val(TextBox1.Text & "") + 33
            Case Is = "Pic57"
                intTempPicNo = Val(TextBox1.Text & "") + 34
            Case Is = "Pic58"
                intTempPicNo = Val(TextBox1.Text & "") + 35
        End Select

        ' A position of 0 or less means no file can match, since counting starts at 1. This covers
        ' an unlisted slot, empty or non-numeric text, and Pic01 with a base of 0.
        If intTempPicNo <= 0 Then
            Exit Sub
        End If

        Dim j As Integer = 1

        ' Slot 1 holds the padded name and slot 2 its eight-character prefix. Slot 3 holds the
        ' chosen file name and slot 4 the candidate being compared.
        Dim strMyArray(10) As String    'このサイズで　tempimageの下のフォルダーのファイルが写しこめる
        Dim myResultFileMatch As Integer

        Dim myExt As String
        ' Slot 3 starts empty so the length test below fails when no file reaches the position.
        strMyArray(3) = ""

        dir1 = New DirectoryInfo(ToaFolder("bmpimage"))
        Select Case gstrSelectedDate
            Case Is = "全ての写真"
                ' Only these exact extension spellings count. A mixed-case extension such as
                ' ".Jpg" is skipped and shifts no positions. The order is whatever GetFiles
                ' returns.
                For Each fi As FileInfo In dir1.GetFiles
                    myExt = fi.Extension
                    Select Case myExt
                        Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                            If intTempPicNo = j Then
                                strMyArray(3) = fi.Name
                            End If
                            j = j + 1
                    End Select
                Next
            Case Else
                For Each fi As FileInfo In dir1.GetFiles
                    myExt = fi.Extension
                    Select Case myExt
                        Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                            ' The padding ensures the name has at least eight characters before
                            ' its left eight are compared with the selected date.
                            strMyArray(1) = fi.Name & "AAAAAAAAAAAAAAAAA"
                            strMyArray(2) = GetLeftString(strMyArray(1), 8)
                            If strMyArray(2) = gstrSelectedDate Then
                                ' The counter j rises only for files with the selected date
                                ' prefix, so positions are numbered within that date's files
                                ' alone.
                                If intTempPicNo = j Then
                                    strMyArray(3) = fi.Name
                                End If
                                j = j + 1
                            End If
                    End Select
                Next
        End Select

        If Len(strMyArray(3)) >= 2 Then

            Dim dir As New DirectoryInfo(gstrOrigPath)

            For Each fi As FileInfo In dir.GetFiles
                myExt = fi.Extension
                Select Case myExt
                    Case ".bmp", ".jpg", ".png", ".BMP", ".JPG", ".PNG"
                        strMyArray(4) = fi.Name

                        ' InStr returns the 1-based index of the candidate name inside the chosen
                        ' name, or 0 when it is absent. A candidate therefore matches when it
                        ' equals the chosen name or is part of it.
                        myResultFileMatch = InStr(strMyArray(3), strMyArray(4))
                        If myResultFileMatch >= 1 Then
                            ' File.Copy without the overwrite flag throws if the destination
                            ' already exists. That happens when two files with the same name are
                            ' copied within the same second.
                            Call System.IO.File.Copy(fi.FullName, ToaFolder("tempimage") & Format(Now(), "yyyyMMddHHmmss") & "_" & strMyArray(4))

                        End If

                End Select
            Next

        End If

        ' This counts every file in tempimage, whatever its extension, including files that were
        ' there before this call.
        k = System.IO.Directory.GetFiles(ToaFolder("tempimage")).Length

        TextBox6.Text = k

    End Sub


End Class
