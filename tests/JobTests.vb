''' <summary>What the player and the author do: files, pictures, saves, commands, forms.</summary>
Public Class JobTests
    ''' <summary>
    ''' Writes a Width by Height picture of one colour into DataDir. A Corner left at Nothing is
    ''' Color.Empty, so the 5x5 top-left square is painted only when a colour is given. A Format of
    ''' Nothing saves PNG.
    ''' </summary>
    Private Shared Sub WriteImage(Name As String, Width As Integer, Height As Integer, Fill As Color, Optional Corner As Color = Nothing, Optional Format As Imaging.ImageFormat = Nothing)
        Using B As New Bitmap(Width, Height), G As Graphics = Graphics.FromImage(B)
            G.Clear(Fill)
            If Not Corner.IsEmpty Then G.FillRectangle(New SolidBrush(Corner), 0, 0, 5, 5)
            B.Save(IO.Path.Combine(DataDir, Name), If(Format, Imaging.ImageFormat.Png))
        End Using
    End Sub

    ''' <summary>
    ''' Searches every open form, including ones that earlier tests left open and never closed. That
    ''' is why some assertions take Single and others take Last.
    ''' </summary>
    Private Shared Function OpenForm(Title As String) As Form()
        Return Application.OpenForms.Cast(Of Form)().Where(Function(W) W.Text = Title).ToArray()
    End Function

    <Fact>
    Public Sub TheDataFolderIsPackedIntoDatAndReadFromIt()
        ' The dat file sits beside the exe. It is deleted in Finally so the packed copy does not
        ' outlive this test and affect later tests that read the Data folder.
        Dim Dat As String = IO.Path.Combine(Application.StartupPath, "dat")
        Dim Scene As String = WriteScene("packed.csv", Rec(0, "詰めた", 0))
        Dim F As FormMain = Open("packed.csv")
        Try
            Click(F.Button9)
            ' The scene file is rewritten after Button9. The second form still shows the first
            ' text, which shows it reads the packed copy and not the Data folder.
            WriteScene("packed.csv", Rec(0, "書き換えた", 0))
            Dim G As FormMain = Open("packed.csv")
            Assert.Equal("詰めた", G.LabelMainText.Text)
            Dim Extracted As String = G.MyKetuGouClass.GetFileName("packed.csv")
            Assert.Contains(Extracted, G.MyKetuGouClass.TFileName)
            ' Copying the extracted file back puts the packed content into the Data folder again,
            ' so both files must read the same.
            G.MyKetuGouClass.CopyTempFileToDataFoler("packed.csv")
            Assert.Equal(IO.File.ReadAllText(Extracted), IO.File.ReadAllText(Scene))
            ' Closing raises a question, which is answered No. The extracted temporary file must
            ' be gone afterwards.
            Using D As New Dialogs("No")
                G.Close()
            End Using
            Assert.False(IO.File.Exists(Extracted))
        Finally
            IO.File.Delete(Dat)
        End Try
    End Sub

    <Fact>
    Public Sub PicturesAndSideWindowsAreShown()
        WriteImage("bg.png", 700, 350, Color.Blue)
        WriteImage("bg.gif", 700, 350, Color.Blue, Format:=Imaging.ImageFormat.Gif)
        ' The red 20x20 character gets a white 5x5 corner. Placed at left 40 and top 30, that
        ' corner covers x 40 to 44 and y 30 to 34.
        WriteImage("chara.png", 20, 20, Color.Red, Color.White)
        WriteImage("sheet.png", 30, 30, Color.Green)
        ' Each step shows chara.png at (40, 30) on its background, and sheet.png titled 資料A.
        Dim Steps As ClassShoriData.lShoriData() = {Rec(0, "", 1), Rec(1, "", 2), Rec(2, "", 0)}
        For i As Integer = 0 To 2
            ' The three steps use a PNG background, a GIF background and a file that does not
            ' exist.
            Steps(i).HaikeiFile = {"bg.png", "bg.gif", "nosuch.png"}(i)
            Steps(i)(0) = "chara.png"
            Steps(i).CaraGazouTop(0) = 30
            Steps(i).CaraGazouLeft(0) = 40
            Steps(i).DataFileName = "sheet.png"
            Steps(i).YobiStr(0) = "資料A"
        Next
        WriteScene("pictures.csv", Steps)
        Dim F As FormMain = Open("pictures.csv")
        Dim Shown As New Bitmap(F.PictureBoxMain.Image)
        ' Worked check: the character spans x 40 to 59 and y 30 to 49. Pixel (50, 40) is red.
        ' Pixel (41, 31) lies in the white corner yet must read blue, so the white there must not
        ' cover the background. Pixel (100, 100) is plain background.
        Assert.Equal(Color.Red.ToArgb(), Shown.GetPixel(50, 40).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), Shown.GetPixel(41, 31).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), Shown.GetPixel(100, 100).ToArgb())
        Assert.NotNull(Assert.Single(OpenForm("資料A")).BackgroundImage)
        ' The next step has a GIF background, and the character must still be drawn at the same
        ' place.
        Click(F.LabelMainText)
        Assert.Equal(Color.Red.ToArgb(), New Bitmap(F.PictureBoxMain.Image).GetPixel(50, 40).ToArgb())
        ' Once the sheet window is closed, the third step (missing background) must open it again,
        ' exactly once.
        Assert.Single(OpenForm("資料A")).Close()
        Click(F.LabelMainText)
        Assert.Single(OpenForm("資料A"))
        Assert.Equal(Color.Red.ToArgb(), New Bitmap(F.PictureBoxMain.Image).GetPixel(50, 40).ToArgb())
    End Sub

    <Fact>
    Public Sub AdvancingGoesToTheNextStepAndAnUnknownOneChangesNothing()
        ' IDs are 0, 5, 7 and 9, and the last step points at 42, which no record has.
        WriteScene("advance.csv", Rec(0, "一", 5), Rec(5, "二", 7), Rec(7, "三", 9), Rec(9, "四", 42))
        Dim F As FormMain = Open("advance.csv")
        Press(F, Keys.Enter)
        Assert.Equal("二", F.LabelMainText.Text)
        Click(F.LabelMainText)
        Assert.Equal("三", F.LabelMainText.Text)
        Click(F.PictureBox1)
        Assert.Equal("四", F.LabelMainText.Text)
        ' Advancing toward the unknown 42 keeps the text. NowPageNo stays 3, which is the record's
        ' index, not its ID 9.
        Press(F, Keys.Enter)
        Assert.Equal("四", F.LabelMainText.Text)
        Assert.Equal(3, F.NowPageNo)
    End Sub

    <Fact>
    Public Sub ASaveIsResumedWithItsSceneStepAndLog()
        Dim SaveData As String = IO.Path.Combine(Application.StartupPath, "SaveData.csv")
        ' The save file is removed first, so the first resume finds nothing and answers with a
        ' single message.
        IO.File.Delete(SaveData)
        WriteScene("story.csv", Rec(0, "一", 1), Rec(1, "二", 2), Rec(2, "三", 0))
        Dim F As FormMain = Open("story.csv")
        Using D As New Dialogs("OK")
            F.続きを開くLToolStripMenuItem.PerformClick()
            Assert.Equal({"保存されたデータがありません"}, D.Said)
        End Using
        Click(F.LabelMainText)
        F.保存SToolStripMenuItem.PerformClick()
        ' The saved text starts with 1, then the log entry for the first step.
        Assert.StartsWith("1," & vbCrLf & vbCrLf & "1: 一", IO.File.ReadAllText(SaveData))
        Assert.Equal("story.csv", Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Fudosan\sub\Sdata").GetValue("string"))
        ' The form is opened with no scene, so the scene name has to come from the save and the
        ' registry value.
        Dim G As FormMain = Open()
        Using D As New Dialogs("Yes")
            G.続きを開くLToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("story.csv", G.SampleFile)
        Assert.Equal("二", G.LabelMainText.Text)
        ' The resumed log holds both steps, each after a blank line and a number.
        Assert.Matches("^\r\n\r\n[0-9]+: 一\r\n\r\n[0-9]+: 二$", G.LogStr)
        ' Last is used because an earlier test may already have opened a log window with the same
        ' title.
        Assert.Equal(G.LogStr, Assert.Single(OpenForm("これまでのいきさつ").Last().Controls.OfType(Of Label)()).Text)
    End Sub

    <Fact>
    Public Sub AChoiceOfMinusTwoOpensTheSceneFileItNames()
        WriteScene("next_scene.csv", Rec(0, "次の場面", 0))
        ' A target of -2 takes the choice text as a scene name plus .csv, and nosuch.csv is not in
        ' the Data folder.
        WriteScene("door.csv", Rec(0, "どこへ？", 0, "next_scene=-2", "nosuch=-2"))
        Dim F As FormMain = Open("door.csv")
        Using D As New Dialogs("OK")
            DoubleClick(Choices(F)(1))
            Assert.Equal({"ファイルがありません"}, D.Said)
        End Using
        ' The missing file gives a message and leaves the current step as it was.
        Assert.Equal("どこへ？", F.LabelMainText.Text)
        DoubleClick(Choices(F)(0))
        Assert.Equal("next_scene.csv", F.SampleFile)
        Assert.Equal("次の場面", F.LabelMainText.Text)
    End Sub

    <Fact>
    Public Sub AChoiceOfMinusFourOpensTheQuestionFormThatMarksAnswers()
        WriteImage("bessi.png", 30, 30, Color.Yellow)
        Dim Quiz As ClassShoriData.lShoriData = Rec(0, "問題です", 5, "解く=-4")
        Quiz.YobiStr(1) = "説明"
        ' Questions and answers go in pairs: YobiStr(2k) and YobiStr(2k+1). For example, k = 3
        ' fills YobiStr(6) with 問3 and YobiStr(7) with 答3, and k = 7 ends at YobiStr(15).
        ' YobiStr(17) names the picture for the 別紙1 window.
        For k As Integer = 1 To 7
            Quiz.YobiStr(2 * k) = "問" & k : Quiz.YobiStr(2 * k + 1) = "答" & k
        Next
        Quiz.YobiStr(17) = "bessi.png"
        WriteScene("quiz.csv", Quiz, Rec(5, "解いた", 0))
        Dim F As FormMain = Open("quiz.csv")
        DoubleClick(Choices(F)(0))
        ' The main form has already moved to the step's NextTextID 5 while the question form stays
        ' open.
        Assert.Equal("解いた", F.LabelMainText.Text)
        Assert.Single(OpenForm("別紙1").Where(Function(W) W.BackgroundImage IsNot Nothing))
        Dim Q As Form2 = Application.OpenForms.OfType(Of Form2)().Last()
        Assert.Equal("説明", Q.Label1.Text)
        Assert.Equal(Enumerable.Range(1, 7).Select(Function(k) "答" & k), Q.StrAnswer)
        Assert.Equal(Enumerable.Range(1, 7).Select(Function(k) "問" & k), Q.Controls.OfType(Of Label)().Where(Function(L) L IsNot Q.Label1).Select(Function(L) L.Text))
        ' Answers 1 and 3 are right and answer 2 is wrong.
        Q.TextArray(0).Text = "答1"
        Q.TextArray(1).Text = "違う"
        Q.TextArray(2).Text = "答3"
        ' The height and scroll position are fixed so the marks fall at known client positions.
        ' Refresh paints them before the screen is read.
        Q.ClientSize = New Size(Q.ClientSize.Width, 300)
        Q.AutoScrollPosition = New Point(0, 60)
        Q.Refresh()
        Q.ファイルToolStripMenuItem.PerformClick()
        Dim Origin As Point = Q.PointToScreen(Point.Empty)
        ' CopyFromScreen reads what is really on screen, so any window over Q would change these
        ' pixels. The capture starts 110 pixels down, and IsRed takes client y and subtracts 110.
        Using Screen As New Bitmap(40, 140), G As Graphics = Graphics.FromImage(Screen)
            G.CopyFromScreen(Origin.X, Origin.Y + 110, 0, 0, Screen.Size)
            Dim IsRed = Function(X As Integer, Y As Integer) Screen.GetPixel(X, Y - 110).ToArgb() = Color.Red.ToArgb()
            ' Points at y 113, 173 and 233 are 60 apart. Only y 173 is expected without red.
            Assert.True(IsRed(22, 113))
            Assert.False(IsRed(22, 173))
            Assert.True(IsRed(20, 200))
            Assert.True(IsRed(22, 233))
        End Using
    End Sub

    <Fact>
    Public Sub TheQuestionEditorWritesBackOnlyWithItsButton()
        Dim R As ClassShoriData.lShoriData = Rec(0, "", 0)
        For i As Integer = 1 To 20
            R.YobiStr(i) = "y" & i
        Next
        Dim Discarded As New Form3(R)
        ' The text boxes are not matched to the fields one for one. TextBox15 shows y15, TextBox16
        ' shows y17, and TextBox19 shows y20.
        Assert.Equal({"y1", "y15", "y17", "y20"}, {Discarded.TextBox1.Text, Discarded.TextBox15.Text, Discarded.TextBox16.Text, Discarded.TextBox19.Text})
        Discarded.TextBox1.Text = "捨てる"
        Discarded.Close()
        ' Closing without Button1 leaves the record unchanged.
        Assert.Equal("y1", R.YobiStr(1))
        Dim Kept As New Form3(R)
        Kept.Show()
        Kept.TextBox2.Text = "問"
        Kept.TextBox19.Text = "別紙"
        Click(Kept.Button1)
        ' Button1 writes TextBox2 to YobiStr(2) and TextBox19 to YobiStr(20). YobiStr(16) keeps
        ' y16.
        Assert.Equal({"y1", "問", "y16", "別紙"}, {R.YobiStr(1), R.YobiStr(2), R.YobiStr(16), R.YobiStr(20)})
    End Sub

    <Fact>
    Public Sub TheMenusShowTheLogAndTheStepAndGoBackToTheContents()
        WriteScene("menus.csv", Rec(0, "最初", 8), Rec(8, "八番", 0))
        Dim F As FormMain = Open("menus.csv")
        Click(F.LabelMainText)
        F.ログLToolStripMenuItem.PerformClick()
        Assert.Matches("1: 最初\r\n\r\n[0-9]+: 八番$", OpenForm("これまでのいきさつ").Last().Controls(0).Text)
        ' The dialogs are answered in turn: OK to the step-number message, then Yes to the discard
        ' question.
        Using D As New Dialogs("OK", "Yes")
            F.ステップ番号の表示SToolStripMenuItem.PerformClick()
            F.目次へ戻るRToolStripMenuItem.PerformClick()
            ' The message shows 8, the ID, although the step is record index 1.
            Assert.Equal({"ステップ番号:8", "現在の状態は破棄します。よろしいですか？"}, D.Said)
        End Using
        Assert.Equal("目次.csv", F.SampleFile)
        Assert.Equal("太郎と花子の勉強会へようこそ。どうしますか？", F.LabelMainText.Text)
    End Sub

    <Fact>
    Public Sub TheLicenceCodeRulesHold()
        ' Expected codes, with inputs of 4, 1 and 5 digits.
        Assert.Equal("3182", GetResistCode("2958"))
        Assert.Equal("10", GetResistCode("9"))
        Assert.Equal("24682", GetResistCode("12341"))
        ' A count longer than the string gives the whole string back.
        Assert.Equal({"abc", "abc", "a", "abc", "abc", "c"}, {VBLeft("abc", 3), VBLeft("abc", 5), VBLeft("abc", 1), VBRight("abc", 3), VBRight("abc", 5), VBRight("abc", 1)})
    End Sub

    <Fact>
    Public Sub FlowAnalysisStopsAtAPlacedStepAndIsSavedBesideTheExe()
        ' Step 2 points back to step 1, so following the next IDs would loop without end.
        WriteScene("loop.csv", Rec(0, "零", 1), Rec(1, "一", 2), Rec(2, "二", 1))
        Dim F As FormMain = Open("loop.csv")
        Dim A As New Form4(F.MyData, F.NowPageNo)
        Dim Saved As String = IO.Path.Combine(Application.StartupPath, "解析.bmp")
        IO.File.Delete(Saved)
        A.Show()
        A.印刷ToolStripMenuItem.PerformClick()
        ' Printing before any analysis must write no file.
        Assert.False(IO.File.Exists(Saved))
        A.解析ToolStripMenuItem.PerformClick()
        Dim Texts As String() = A.Controls.OfType(Of Label)().Select(Function(L) L.Text).ToArray()
        ' The loop is followed only until a step recurs, which leaves one label per step: 3.
        Assert.Equal(3, Texts.Count(Function(T) T.StartsWith("ステップ: ")))
        Assert.Contains(Texts, Function(T) T.Contains("1ステップ前←←ID :1"))
        A.解析ToolStripMenuItem.PerformClick()
        ' A second analysis must give the same labels, not add to them.
        Assert.Equal(Texts, A.Controls.OfType(Of Label)().Select(Function(L) L.Text))
        A.印刷ToolStripMenuItem.PerformClick()
        ' After analysis, printing writes a bitmap, and the file starts with the BMP signature BM.
        Assert.Equal("BM", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(Saved), 0, 2))
        A.TextBox1.Text = "深い"
        A.解析ToolStripMenuItem.PerformClick()
        ' With that text in TextBox1, analysis must show a single step label.
        Assert.Single(A.Controls.OfType(Of Label)(), Function(L) L.Text.StartsWith("ステップ: "))
    End Sub
End Class
