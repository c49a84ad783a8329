''' <summary>The jobs that run through the stand-ins in stubs/: voice, machine code and licence, Excel.</summary>
Public Class StubTests
    ''' <summary>A short silent PCM wave file.</summary>
    Private Shared Sub WriteWave(Path As String)
        Using W As New IO.BinaryWriter(IO.File.Create(Path))
            ' RIFF size 836 is 36 header bytes plus 800 data bytes. Each char array is written one
            ' byte per ASCII letter.
            W.Write("RIFF".ToCharArray()) : W.Write(36 + 800) : W.Write("WAVEfmt ".ToCharArray())
            ' PCM format 1, one channel, 8000 Hz. The byte rate of 8000 is 8000 samples times one
            ' byte.
            W.Write(16) : W.Write(CShort(1)) : W.Write(CShort(1)) : W.Write(8000) : W.Write(8000)
            W.Write(CShort(1)) : W.Write(CShort(8)) : W.Write("data".ToCharArray()) : W.Write(800)
            ' Block align 1 and 8 bits. A value of 128 is silence in 8-bit unsigned PCM, so 800
            ' samples give 0.1 s of silence.
            W.Write(Enumerable.Repeat(CByte(128), 800).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AStepsVoiceIsPlayedOnceAndAnUnplayableOneFallsBack()
        WriteWave(IO.Path.Combine(DataDir, "voice.wav"))
        ' This file has no RIFF header, so LoadSegment throws for it.
        IO.File.WriteAllText(IO.Path.Combine(DataDir, "noise.wav"), "not a wave")
        Dim Voice As ClassShoriData.lShoriData = Rec(1, "声", 2)
        Voice.CaraWaveFile = "voice.wav"
        Dim Noise As ClassShoriData.lShoriData = Rec(2, "雑音", 0)
        Noise.CaraWaveFile = "noise.wav"
        WriteScene("voice.csv", Rec(0, "", 1), Voice, Noise)
        Dim F As FormMain = Open("voice.csv")
        Dim Played As String = Output(Sub() Click(F.LabelMainText))
        ' Exactly one output line must name the voice file, so it is played once.
        Assert.Equal({"DirectMusic: " & F.MyKetuGouClass.GetFileName("voice.wav")}, Played.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
        ' The unreadable wave prints nothing, and the step must still advance.
        Assert.Equal("", Output(Sub() Click(F.LabelMainText)))
        Assert.Equal("雑音", F.LabelMainText.Text)
        ' NowBackMusicFile is private, so it is read by reflection.
        Assert.Equal(F.MyKetuGouClass.GetFileName("noise.wav"), Field(F, "NowBackMusicFile"))
    End Sub

    <Fact>
    Public Sub TheUniqueCodeIsMadeFromThisMachine()
        Dim F As FormMain = Open()
        Using D As New Dialogs("")
            F.固有コードの作成CToolStripMenuItem.PerformClick()
            Dim Code As String = GetResistBaseCode()
            ' The code must be at least ten digits, and the message must show that same code.
            Assert.Matches("^[0-9]{10,}$", Code)
            Assert.Equal({"生成しました。: " & Code}, D.Said)
        End Using
    End Sub

    <Fact>
    Public Sub AWrongLicenceKeyIsRefused()
        Dim F As FormMain = Open()
        ' 12345 is typed into the key box, then OK closes the error message.
        Using D As New Dialogs("12345", "OK")
            F.ライセンスキーの入力LToolStripMenuItem.PerformClick()
            Assert.Equal({"ライセンスキーを入力して下さい: ", "エラーです"}, D.Said)
        End Using
    End Sub

    <Fact>
    Public Sub JumpingToAStepNeedsALicence()
        Dim F As FormMain = Open()
        Using D As New Dialogs("OK")
            F.特定ステップへGToolStripMenuItem.PerformClick()
            Assert.Equal({"ライセンスがありません。ごめんなさい。"}, D.Said)
        End Using
        ' After the refusal, the step index must still be 0.
        Assert.Equal(0, F.NowPageNo)
    End Sub

    <Fact>
    Public Sub ALockedSceneFileIsRefusedAndThePreviousStepComesBack()
        Dim Locked As ClassShoriData.lShoriData = Rec(0, "有料", 0)
        ' This is the same pair of values that saving from the step editor writes.
        Locked.IsHikeiTextBefore = True
        Locked.YobiStr(16) = "'"
        WriteScene("locked.csv", Locked)
        WriteScene("shop.csv", Rec(0, "", 3), Rec(3, "買う？", 0, "locked=-2"))
        Dim F As FormMain = Open("shop.csv")
        ' The click moves to ID 3, whose one choice opens locked.csv.
        Click(F.LabelMainText)
        Using D As New Dialogs("OK")
            DoubleClick(Choices(F)(0))
            Assert.Equal({"利用するライセンスがないです。" & vbCrLf & "ごめんなさい。"}, D.Said)
        End Using
        ' The scene, the step and its single choice must all come back.
        Assert.Equal("shop.csv", F.SampleFile)
        Assert.Equal("買う？", F.LabelMainText.Text)
        Assert.Single(Choices(F))
    End Sub

    <Fact>
    Public Sub ExcelGetsEveryRowOfEveryColumn()
        WriteScene("flow.csv", Rec(0, "始", 0, "甲=1", "乙=2"), Rec(1, "甲", 2), Rec(2, "乙", 0))
        Dim F As FormMain = Open("flow.csv")
        Dim A As New Form4(F.MyData, F.NowPageNo)
        A.Show()
        ' This first export runs before any analysis, and its output is not captured.
        A.EXCELToolStripMenuItem.PerformClick()
        A.解析ToolStripMenuItem.PerformClick()
        ' Each cell is printed as "row,column: text" plus a line break, so splitting on the prefix
        ' gives one piece for each cell.
        Dim Cells As String() = Output(Sub() A.EXCELToolStripMenuItem.PerformClick()).Split({"Excel cell "}, StringSplitOptions.RemoveEmptyEntries)
        Dim Shown As String() = A.Controls.OfType(Of Label)().Where(Function(L) L IsNot A.Label1).Select(Function(L) L.Text).ToArray()
        ' Every label but Label1 must become exactly one cell.
        Assert.Equal(Shown.Length, Cells.Length)
        Assert.StartsWith("1,1: ステップ: 1", Cells(0))
        Assert.Contains(Cells, Function(C) C.StartsWith("2,2: ID: 1 :----メイン----甲"))
        ' Console.WriteLine ends each piece with Environment.NewLine, so each shown text must
        ' close one cell.
        Assert.All(Shown, Sub(T) Assert.Contains(Cells, Function(C) C.EndsWith(": " & T & Environment.NewLine)))
    End Sub
End Class
