''' <summary>
''' Checks a freshly obtained main form: the title must carry the trial marker, PictureBox1 must sit
''' at (146, 3), CellsShownAtStart must be zero, and Button9 must be visible.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartsInTrialModeWithItsLayout()
        Dim f = Frm()
        Assert.Contains("評価版", Ui(Function() f.Text))
        Assert.Equal(New Point(146, 3), Ui(Function() f.PictureBox1.Location))
        Assert.Equal(0, CellsShownAtStart)
        Assert.True(Ui(Function() f.Button9.Visible))
    End Sub
End Class
