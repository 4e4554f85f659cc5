Imports System.Drawing.Printing

''' <summary>
''' 印刷するプリンターを選ぶ画面。結果は Module1 で返す：OK は gstrPriterName に選んだプリンター、
''' gstrPrintMode に "OK"。キャンセルや画面を閉じた時は gstrPrintMode が "NG" のまま。
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListBox1 As New System.Windows.Forms.ListBox
    Friend WithEvents Button1 As New System.Windows.Forms.Button
    Friend WithEvents Button2 As New System.Windows.Forms.Button

    ''' <summary>
    ''' Both values are reset on every load, so a choice left over from an earlier opening of this
    ''' form cannot carry into this one.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gstrPrintMode = "NG"
        gstrPriterName = ""

        Me.Text = "プリンターの選択"
        Me.ClientSize = New Size(320, 200)
        With ListBox1
            .Location = New Point(8, 8)
            .Size = New Size(304, 148)
            'インストールされているプリンター一覧
            For Each strPrinter As String In PrinterSettings.InstalledPrinters
                .Items.Add(strPrinter)
            Next
        End With
        With Button1
            .Text = "OK"
            .Location = New Point(136, 166)
        End With
        With Button2
            .Text = "キャンセル"
            .Location = New Point(224, 166)
        End With
        ' The fields create the controls, but they appear only once they are added to Controls
        ' here.
        Me.Controls.AddRange(New Control() {ListBox1, Button1, Button2})
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Appending "" turns a Nothing Text into "". With no selection the name is empty, yet the
        ' mode still becomes "OK".
        gstrPriterName = ListBox1.Text & ""
        gstrPrintMode = "OK"
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The values set at load are left as they are.
        Me.Close()
    End Sub

End Class
