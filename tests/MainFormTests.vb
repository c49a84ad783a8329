''' <summary>The main window: its start, its choices and the step editor's buttons.</summary>
Public Class MainFormTests
    <Fact>
    Public Sub StartShowsStepZeroOfContents()
        Dim F As New FormMain
        ' No SampleFile is set, and the window must still open on the contents scene's step zero.
        F.Show()
        Assert.Equal("太郎と花子の勉強会", F.Text)
        Assert.Equal(New Size(800, 600), F.Size)
        Assert.Equal("太郎と花子の勉強会へようこそ。どうしますか？", F.LabelMainText.Text)
        Assert.Equal({"はじめる", "おわる"}, Choices(F).Select(Function(L) L.Text))
        ' A right click must not advance.
        Click(F.LabelMainText, MouseButtons.Right)
        Assert.Equal("太郎と花子の勉強会へようこそ。どうしますか？", F.LabelMainText.Text)
    End Sub

    <Fact>
    Public Sub ChoicesAreShownAndRemovedWhenMovingOn()
        WriteScene("choices.csv", Rec(0, "どれ？", 0, "一=1", "二=1", "三=1", "四=1", "五=2"), Rec(1, "一です", 2), Rec(2, "どちら？", 0, "右=1", "左=1"))
        Dim F As FormMain = Open("choices.csv")
        ' Each choice label sits on PictureBoxMain and is named by its index.
        Assert.Equal({"0", "1", "2", "3", "4"}, Choices(F).Select(Function(L) L.Name))
        Assert.Equal({"一", "二", "三", "四", "五"}, Choices(F).Select(Function(L) L.Text))
        ' The next button is off while choices are shown, and Enter must not advance either.
        Assert.False(F.ButtonNextText.Enabled)
        Press(F, Keys.Enter)
        Assert.Equal("どれ？", F.LabelMainText.Text)
        ' The fifth choice goes to ID 2. Its two choices must replace the five shown before.
        DoubleClick(Choices(F)(4))
        Assert.Equal("どちら？", F.LabelMainText.Text)
        Assert.Equal({"右", "左"}, Choices(F).Select(Function(L) L.Text))
        DoubleClick(Choices(F)(1))
        Assert.Equal("一です", F.LabelMainText.Text)
        ' Step ID 1 has no choices, so the old labels must be gone and the button on again.
        Assert.Empty(Choices(F))
        Assert.True(F.ButtonNextText.Enabled)
    End Sub

    <Fact>
    Public Sub UpDownAndEnterPickAChoice()
        WriteScene("keys.csv", Rec(0, "どれ？", 0, "一=10", "二=20", "三=30"), Rec(10, "一", 0), Rec(20, "二", 0), Rec(30, "三", 0))
        Dim F As FormMain = Open("keys.csv")
        ' Clicking marks the choice in red. Down at the last choice keeps it there.
        Click(Choices(F)(2))
        Assert.Equal(Color.Red, Choices(F)(2).ForeColor)
        Press(F, Keys.Down)
        Assert.Equal(Color.Red, Choices(F)(2).ForeColor)
        ' Three presses of Up from index 2 stop at index 0.
        Press(F, Keys.Up)
        Press(F, Keys.Up)
        Press(F, Keys.Up)
        Assert.Equal({Color.Red, Color.Black, Color.Black}, Choices(F).Select(Function(L) L.ForeColor))
        ' Down then Enter picks index 1, whose target is ID 20.
        Press(F, Keys.Down)
        Press(F, Keys.Enter)
        Assert.Equal("二", F.LabelMainText.Text)
    End Sub

    <Fact>
    Public Sub SaveWritesTheEditedStepIntoTheSceneFile()
        Dim Path As String = WriteScene("edit.csv", Rec(0, "前", 1), Rec(1, "次", 0))
        Dim F As FormMain = Open("edit.csv")
        F.TextMainText.Text = "後"
        F.TextBox3.Text = "選ぶ"
        ' Setting IsHikeiTextBefore to True through TextBox15 is expected to save "'" into
        ' YobiStr(16) as well.
        F.TextBox15.Text = "True"
        F.TextBox37.Text = "12"
        Click(F.Button2)
        Dim Saved As New ClassShoriData.AllShoriData(Path)
        ' The file still has both records, and only the shown one changes.
        Assert.Equal(2, Saved.ShoriData.Length)
        Assert.Equal("後", Saved.ShoriData(0).Maintext)
        Assert.Equal("選ぶ", Saved.ShoriData(0).Sentakushi(0))
        Assert.True(Saved.ShoriData(0).IsHikeiTextBefore)
        Assert.Equal("'", Saved.ShoriData(0).YobiStr(16))
        Assert.Equal(12, Saved.ShoriData(0).CaraGazouLeft(4))
        Assert.Equal("次", Saved.ShoriData(1).Maintext)
    End Sub

    <Fact>
    Public Sub NewStepAddsTheNextIDAndShowsIt()
        WriteScene("add.csv", Rec(0, "始め", 4), Rec(4, "四", 0))
        Dim F As FormMain = Open("add.csv")
        ' The largest ID is 4, so the new step gets ID 5 with next 6. It is added as the third
        ' record and shown at once.
        Click(F.Button3)
        Assert.Equal(3, F.MyData.ShoriData.Length)
        Assert.Equal(5, F.MyData.ShoriData(F.NowPageNo).ID)
        Assert.Equal("5", F.TextBox1.Text)
        Assert.Equal("6", F.TextBox19.Text)
        Assert.Equal("", F.LabelMainText.Text)
        ' The scrollbar maximum follows the last record index, 2.
        Assert.Equal(2, F.VScrollBar1.Maximum)
    End Sub
End Class
