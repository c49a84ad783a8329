''' <summary>Reading and writing scene files, and the record list's rules.</summary>
Public Class SceneFileTests
    ''' <summary>A row with a distinct value in every field: numbers, True/False and strings by position.</summary>
    Private Shared Function Row(ID As Integer) As String
        ' Builds 79 fields plus a trailing comma. Number fields hold their own index, the flags
        ' hold True or False, and the rest hold "s" plus the index, so each field read back shows
        ' where it came from.
        Dim Fields As New List(Of String)
        For i As Integer = 0 To 78
            Select Case i
                Case 0 : Fields.Add(CStr(ID))
                ' Positions 2, 8 to 12, 17, 18, 21 and 27 to 36 must parse as numbers.
                Case 2, 8 To 12, 17, 18, 21, 27 To 36 : Fields.Add(CStr(i))
                Case 15, 19 : Fields.Add("True")
                Case 16 : Fields.Add("False")
                Case Else : Fields.Add("s" & i)
            End Select
        Next
        Return String.Join(",", Fields) & ","
    End Function

    <Fact>
    Public Sub ReadAndWrittenBackGivesTheSameRows()
        Dim Text As String = Row(3) & vbCrLf & Row(4)
        Dim Path As String = IO.Path.Combine(DataDir, "roundtrip.csv")
        IO.File.WriteAllText(Path, Text)
        Dim D As New ClassShoriData.AllShoriData(Path)
        ' Field positions as read: choice 4 comes from field 7 and its target from field 12,
        ' NextTextID from 21, Item(4) from 26, CaraGazouLeft(4) from 36, CaraWaveFile from 37, and
        ' YobiStr(40) from 78.
        Assert.Equal("s1", D.ShoriData(0).Maintext)
        Assert.Equal("s7", D.ShoriData(0).Sentakushi(4))
        Assert.Equal(12, D.ShoriData(0).SentakuGotoSyoriNo(4))
        Assert.True(D.ShoriData(0).DataFileOpen)
        Assert.Equal(21, D.ShoriData(0).NextTextID)
        Assert.Equal("s26", D.ShoriData(0)(4))
        Assert.Equal(36, D.ShoriData(0).CaraGazouLeft(4))
        Assert.Equal("s37", D.ShoriData(0).CaraWaveFile)
        Assert.Equal("s78", D.ShoriData(1).YobiStr(40))
        D.SaveToFile(Path & ".out")
        ' The rows must come back byte for byte: the trailing commas, and CRLF between rows with
        ' none after the last.
        Assert.Equal(Text, IO.File.ReadAllText(Path & ".out"))
        ' A comma, a CRLF and quotes inside a field must survive saving and reading again.
        D.ShoriData(0).Maintext = "一行目," & vbCrLf & """二行目"""
        D.ShoriData(0).Sentakushi(0) = "甲,乙"
        D.SaveToFile(Path)
        D = New ClassShoriData.AllShoriData(Path)
        Assert.Equal({3L, 4L}, D.ShoriData.Select(Function(R) R.ID))
        Assert.Equal({"一行目," & vbCrLf & """二行目""", "甲,乙", "s4"}, {D.ShoriData(0).Maintext, D.ShoriData(0).Sentakushi(0), D.ShoriData(0).Sentakushi(1)})
    End Sub

    <Theory>
    <InlineData("too few fields")>
    <InlineData("bad number")>
    <InlineData("bad flag")>
    Public Sub ARejectedRowRestartsTheListWithTheInitialRecord(Kind As String)
        Dim Bad As String = Row(6)
        Select Case Kind
            Case "too few fields" : Bad = "6,短い,0,"
            ' The only ",21," is field 21, a number field. The only ",False," is field 16, a flag
            ' field.
            Case "bad number" : Bad = Bad.Replace(",21,", ",x,")
            Case "bad flag" : Bad = Bad.Replace(",False,", ",maybe,")
        End Select
        Dim Path As String = IO.Path.Combine(DataDir, "rejected.csv")
        IO.File.WriteAllText(Path, Row(5) & vbCrLf & Bad & vbCrLf & Row(7))
        Dim D As New ClassShoriData.AllShoriData(Path)
        ' A bad row 6 drops row 5 as well. The list restarts with a blank ID 0 record, and row 7
        ' is kept.
        Assert.Equal({0L, 7L}, D.ShoriData.Select(Function(R) R.ID))
        Assert.Equal("", D.ShoriData(0).Maintext)
        Assert.Equal(0, D.ShoriData(0).SentakushinoKazu)
    End Sub

    <Fact>
    Public Sub AMissingFileGivesOneBlankStepThatIsShown()
        Dim F As FormMain = Open("nothere.csv")
        Assert.Single(F.MyData.ShoriData)
        Assert.Equal("", F.LabelMainText.Text)
        Assert.Equal("0", F.TextBox1.Text)
        Assert.Empty(Choices(F))
    End Sub

    <Fact>
    Public Sub IDsAreLookedUpAndNewOnesFollowTheLargest()
        Dim Path As String = WriteScene("ids.csv", Rec(3, "", 0), Rec(7, "", 0), Rec(5, "", 0))
        Dim D As New ClassShoriData.AllShoriData(Path)
        ' The lookup gives the index, so ID 5 is at index 2, and -1 when no record has the ID.
        Assert.Equal(2, D.GetIDtoRecord(5))
        Assert.Equal(-1, D.GetIDtoRecord(4))
        Dim Added As ClassShoriData.lShoriData = D.Record_Add()
        ' The largest ID is 7, whatever the order, so the new ID is 8 and its next 9. It is
        ' appended at index 3.
        Assert.Equal(8, Added.ID)
        Assert.Equal(9, Added.NextTextID)
        Assert.Same(Added, D.ShoriData(3))
        D = New ClassShoriData.AllShoriData(WriteScene("negative.csv", Rec(-3, "", 0)))
        ' With only ID -3 in the file, the added ID is 1, not -3 + 1.
        Assert.Equal(1, D.Record_Add().ID)
    End Sub
End Class
