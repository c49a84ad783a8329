' Plays and edits a branching sequence of steps read from a CSV scene file into MyData.
' Syori_Excute is the hub: it turns a step ID into a record index, stores it in NowPageNo, and
' rebuilds the screen for that record. The rebuilt screen has the text and log, choice labels,
' music and voice, a background with character pictures drawn onto it, and an optional side
' picture window. The Next button, clicks, keys and choice double-clicks all call back into
' Syori_Excute, and negative choice targets run the special actions in ExtShori. Progress goes to
' SaveData.csv plus a registry value and is read back by ExtShori -3. In debug mode the
' TextBox1..TextBox37 editor fields that TextOut fills are written back by SaveRecord.
Imports System.Threading
Imports DxVBLibA
Imports System.Media


Partial Public Class FormMain

 ''' <summary>
 ''' Created in FormMain_Load before any step is shown and replaced by Button9. Every file name
 ''' taken from a step goes through its GetFileName(…, True) before being tested or opened, and
 ''' TFileDelete deletes the files listed in its TFileName.
 ''' </summary>
 Public MyKetuGouClass As ClassKetugou

    ''↓CONST

    Public Const TimeRag As Long = 5 * 1

    ''↓Selections
    Public StringArray(,) As String   '//タイトル一覧を表示するための複合的な配列番号や吹き出しタイトルなど格納
    ''' <summary>
    ''' Record index into MyData.ShoriData, not the step's ID; only Syori_Excute sets it. For
    ''' example, the step with ID 120 may sit at index 5, and most handlers read NextTextID,
    ''' Sentakushi and SentakuGotoSyoriNo through this index.
    ''' </summary>
    Public NowPageNo As Long  ''今表示しているの番号　ステップとやらを表示している
    Public SelectionNo As Long     ''選択肢の数
    Public SelectionStr(4) As String
    Public TempID() As Long
    ''' <summary>
    ''' Relative name of the scene CSV. An empty value becomes "目次.csv" at load. ExtShori -2 and -3
    ''' and the return-to-contents menu change it, and DataSave stores it in the registry so that a
    ''' restore reopens the same file.
    ''' </summary>
    Public SampleFile As String ''メインファイル名

    ''↓メインデータの配列　解析するたびに設定　配列は共用
    Public MyData As ClassShoriData.AllShoriData

    ''↓LogFile
    Public LogStr As String
    Private BackMusicPlayer As SoundPlayer = Nothing
    ''' <summary>
    ''' Last path given to BackMusicPlaySound; a call with the same path returns at once, so a loop
    ''' that is already playing is not restarted on every step.
    ''' </summary>
    Private NowBackMusicFile As String = ""

    ''↓haikei
    Private NowHaikeiFile As String = ""

    ''' <summary>
    ''' Button3 has no Handles clause, so its click handler is attached by hand after the designer
    ''' controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Button3.Click, AddressOf Button3_Click
    End Sub

#Region "UtilityFunction"

    ''↓ActiveWindowを前面に出す
    Protected WithEvents ActiveDataWindow As Form
    ''' <summary>
    ''' Every side window (data sheets, log window, Form2) is appended here through
    ''' SetUnloadTargetForm and closed by UnloadTargetForm when record index 0 is shown. Entries are
    ''' never removed, so windows the user closed stay in the list.
    ''' </summary>
    Public UnloadTargetf() As Form

    ''↓UnloadするFormを設定する
    Public Sub UnloadTargetForm()

        ' Any error raised while closing one window is passed over, and the next window is tried.
        On Error Resume Next
        Dim i As Long
        For i = 0 To UnloadTargetf.Length - 1
            UnloadTargetf(i).Close()

        Next i

    End Sub
    ''' <summary>
    ''' Grows the list by one slot and puts f in it. Nothing becomes length 1, and length 3 becomes
    ''' length 4 with f at index 3. The same window can be added more than once, as ButtonLog_Click
    ''' does on every call.
    ''' </summary>
    Public Sub SetUnloadTargetForm(ByVal f As Form)
        If UnloadTargetf Is Nothing Then
            ReDim UnloadTargetf(0)
        Else
            ReDim Preserve UnloadTargetf(UnloadTargetf.Length)
        End If

        UnloadTargetf(UnloadTargetf.Length - 1) = f

    End Sub


    ''' <summary>
    ''' Keys pressed on the side window: Enter toggles it between maximised and normal, and Right or
    ''' Left hands focus back to the main form, mirroring FormMain_KeyDown, which sends Right and
    ''' Left the other way.
    ''' </summary>
    Private Sub ActiveDataForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ActiveDataWindow.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                If Me.ActiveDataWindow.WindowState = FormWindowState.Maximized Then
                    Me.ActiveDataWindow.WindowState = FormWindowState.Normal
                Else
                    Me.ActiveDataWindow.WindowState = FormWindowState.Maximized
                End If
            Case Keys.Right
                Me.Activate()
            Case Keys.Left
                Me.Activate()
        End Select

    End Sub

    ''' <summary>
    ''' On the side window a left click toggles maximised and normal, and a right click returns to
    ''' the main form. On LabelMainText only a right click is handled here, bringing the side window
    ''' forward; left clicks there are advanced by LabelMainText_Click. sender.name is resolved
    ''' late-bound.
    ''' </summary>
    Private Sub ActiveDataForm_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelMainText.Click, ActiveDataWindow.Click
        If Not (sender.name = "LabelMainText") Then
            If e.Button = Windows.Forms.MouseButtons.Left Then

                If Me.ActiveDataWindow.WindowState = FormWindowState.Maximized Then
                    Me.ActiveDataWindow.WindowState = FormWindowState.Normal
                Else
                    Me.ActiveDataWindow.WindowState = FormWindowState.Maximized
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                Me.Activate()
            End If

        Else
            ' No side window may have been opened yet, so ActiveDataWindow is checked before use.
            If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not Me.ActiveDataWindow Is Nothing Then
                Me.ActiveDataWindow.Activate()
            End If
        End If


    End Sub

    ''' <summary>
    ''' TFileDelete runs on both FormClosed and Disposed. On the second run File.Delete ignores
    ''' files already gone, and the missing temp folder raises error 76, which TFileDelete2 passes
    ''' over.
    ''' </summary>
    Private Sub FormMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        TFileDelete()
    End Sub

    Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TFileDelete()
    End Sub

    ''' <summary>
    ''' Yes saves progress before closing (and in debug also rebuilds the data via Button9), No
    ''' closes without saving, and Cancel keeps the form open. End in ExtShori -1 quits without
    ''' reaching this prompt.
    ''' </summary>
    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ''終了前に確認メッセージを出す
        Dim t As Integer
        t = MsgBox("終了する前に保存しますか？", vbYesNoCancel, "太郎と花子の勉強会")
        If t = vbYes Then
            ButtonSave_Click(sender, e)
            If IsDebug() Then
                Button9_Click(sender, e)
            End If
        ElseIf t = vbCancel Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the red (selected) choice, or advances to NextTextID when no choice is up and
    ''' Next is enabled. Escape closes through the FormClosing prompt. Up and Down move the red mark
    ''' among the visible labels "0".."n-1" and stop at either end. For example, with three choices
    ''' and label 1 red, Down marks label 2 and a further Down exits because 2 + 1 = 3; with none
    ''' red, either key marks label 0.
    ''' </summary>
    Private Sub FormMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, TextMainText.KeyDown, LabelMainText.KeyDown, PictureBoxMain.KeyDown, PictureBox1.KeyDown
        Dim SelectedID As Long = -1
        Dim SelectedLabel As Label = Nothing
        Dim SelectionCount As Long = 0
        If e.KeyValue = Keys.Enter Then
            ' Fills all three ByRef values; SelectionCount must start at 0 because GetSelectLabel
            ' adds to it.
            GetSelectLabel(SelectedID, SelectedLabel, SelectionCount)
            If Not SelectedID = -1 Then
                SelectedLabel = GetLabelFromID(SelectedID)
                LabelSelect_DoubleClick(SelectedLabel, e)
            ElseIf Me.ButtonNextText.Enabled Then
                ' NextTextID is a step ID, so Syori_Excute looks it up through GetIDtoRecord.
                Syori_Excute(MyData.ShoriData(Me.NowPageNo).NextTextID)
            End If

        ElseIf e.KeyValue = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyValue = Keys.Right Or e.KeyValue = Keys.Left Then
            ' In debug mode Left and Right are not taken over here.
            If Not IsDebug() Then
                If Not Me.ActiveDataWindow Is Nothing Then Me.ActiveDataWindow.Activate()
            End If

        ElseIf e.KeyValue = Keys.Up Or e.KeyValue = Keys.Down Then
            GetSelectLabel(SelectedID, SelectedLabel, SelectionCount)
            Select Case SelectedID
                Case Is = -1
                    If SelectionCount = 0 Then Exit Sub
                    SelectedLabel = GetLabelFromID(0)
                    LabelSelect_Click(SelectedLabel, e)
                Case Else
                    ' The last choice is red, so only Up can move the mark.
                    If SelectedID + 1 = SelectionCount Then
                        If e.KeyValue = Keys.Down Then
                            Exit Sub
                        ElseIf e.KeyValue = Keys.Up Then
                            SelectedLabel = GetLabelFromID(SelectedID - 1)
                            LabelSelect_Click(SelectedLabel, e)
                        End If

                    Else
                        ' The first of several choices is red, so only Down can move the mark.
                        If SelectedID = 0 Then
                            If e.KeyValue = Keys.Up Then
                                Exit Sub
                            ElseIf e.KeyValue = Keys.Down Then
                                SelectedLabel = GetLabelFromID(SelectedID + 1)
                                LabelSelect_Click(SelectedLabel, e)
                            End If

                        Else
                            If e.KeyValue = Keys.Up Then
                                SelectedLabel = GetLabelFromID(SelectedID - 1)
                                LabelSelect_Click(SelectedLabel, e)
                            ElseIf e.KeyValue = Keys.Down Then
                                SelectedLabel = GetLabelFromID(SelectedID + 1)
                                LabelSelect_Click(SelectedLabel, e)
                            End If

                        End If
                    End If
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Choice labels are named "0".."4", so ID 2 matches Name "2". Each child of PictureBoxMain is
    ''' cast to Label during the scan. If no name matches, iL still holds the last child visited, or
    ''' Nothing when the box has no children.
    ''' </summary>
    Private Function GetLabelFromID(ByVal ID As Long) As Label
        'PictureBoxにIDと一致する子コントロールを検索
        Dim iL As Label = Nothing
        For Each iL In PictureBoxMain.Controls
            If iL.Name = CStr(ID) Then
                Return iL
            End If
        Next
        Return iL
    End Function

    ''' <summary>
    ''' Each child is tested against all five names "0".."4". Each visible match adds one to
    ''' visiblelabelnum, and one whose ForeColor is red (set by LabelSelect_Click) becomes the
    ''' selection. When nothing is red, TargetLabelId keeps the caller's -1.
    ''' </summary>
    Private Sub GetSelectLabel(ByRef TargetLabelId As Long, ByRef TargetLabel As Label, ByRef visiblelabelnum As Long)
        Dim il As Label
        Dim id As Long
        For Each il In PictureBoxMain.Controls
            id = 0
            Do
                If il.Name = CStr(id) And il.Visible Then
                    If il.ForeColor = Color.Red Then
                        TargetLabelId = id
                        TargetLabel = il
                    End If
                    visiblelabelnum = visiblelabelnum + 1
                End If
                id = id + 1
            Loop While id <= 4
        Next
    End Sub


#End Region
#Region "レジストリ"
    ''' <summary>
    ''' Stores Val as the value "string" in a per-name subkey under a fixed HKEY_CURRENT_USER path.
    ''' An empty Val is ignored, so a stored value cannot be cleared through this method.
    ''' </summary>
    Private Sub SetResistry(ByVal ResistryName As String, ByVal Val As String)
        If Val = "" Then Exit Sub
        Dim rgKey As Microsoft.Win32.RegistryKey
        Dim Sub1 As String
        Sub1 = "Software\Fudosan\sub\" & ResistryName
        rgKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Sub1)
        rgKey.SetValue("string", Val)
        rgKey.Close()
    End Sub
    ''' <summary>
    ''' Returns "" when the subkey is absent, and Nothing when the subkey exists without a "string"
    ''' value.
    ''' </summary>
    Private Function GetResistry(ByVal ResistryName As String) As String
        Dim rgKey As Microsoft.Win32.RegistryKey
        Dim Sub1 As String
        Sub1 = "Software\Fudosan\sub\" & ResistryName
        rgKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Sub1, False)
        If rgKey Is Nothing Then Return ""
        Dim ValT As String
        ValT = DirectCast(rgKey.GetValue("string"), String)
        rgKey.Close()
        Return ValT
    End Function

#End Region
#Region "シナリオ"

    ''' <summary>
    ''' The temp folder is cleared first, and MyKetuGouClass is created before any GetFileName call.
    ''' Outside debug mode the editor is hidden, the window is fixed at 800x600, LabelMainText is
    ''' laid over TextMainText, and the blinking arrow PictureBox1 is put in its bottom-right
    ''' corner.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TFileDelete2()
        MyKetuGouClass = New ClassKetugou
        If IsDebug() Then

        Else
            TextMainText.TabStop = False
            ButtonNextText.Visible = False
            Panel1.Visible = False
            Me.Width = 800
            Me.Height = 600
            ButtonNextText.Visible = False
            LabelMainText.Visible = True
            Button5.Visible = False
            Button6.Visible = False
            LabelMainText.Left = TextMainText.Left
            LabelMainText.Top = TextMainText.Top
            LabelMainText.Width = TextMainText.Width
            LabelMainText.Height = TextMainText.Height
            ' Right-aligns the arrow inside the text label: a label at Left 10 with Width 700 and
            ' an arrow 20 wide gives Left 690.
            PictureBox1.Left = LabelMainText.Left + LabelMainText.Width - PictureBox1.Width
            PictureBox1.Top = LabelMainText.Top + LabelMainText.Height - PictureBox1.Height
        End If

            ' SampleFile may be set before the form loads. Syori_Excute(0) below looks up the
            ' record whose ID is 0, which is not necessarily index 0.
            If SampleFile = "" Then SampleFile = "目次.csv"
            MyData = New ClassShoriData.AllShoriData(MyKetuGouClass.GetFileName(SampleFile, True))

            ''更新処理★

            Syori_Excute(0)

    End Sub
    ''' <summary>
    ''' ID here is a record index, since Syori_Excute passes CNo. Copies the record into the debug
    ''' fields (the order SaveRecord reads them back in), sets the main text, and appends a numbered
    ''' entry to LogStr.
    ''' </summary>
    Public Sub TextOut(ByVal ID As Long)
        Static sTextOutID As Long
        TextBox1.Text = MyData.ShoriData(ID).ID
        TextBox2.Text = MyData.ShoriData(ID).SentakushinoKazu
        TextBox3.Text = MyData.ShoriData(ID).Sentakushi(0)
        TextBox4.Text = MyData.ShoriData(ID).Sentakushi(1)
        TextBox5.Text = MyData.ShoriData(ID).Sentakushi(2)
        TextBox6.Text = MyData.ShoriData(ID).Sentakushi(3)
        TextBox7.Text = MyData.ShoriData(ID).Sentakushi(4)
        TextBox8.Text = MyData.ShoriData(ID).SentakuGotoSyoriNo(0)
        TextBox9.Text = MyData.ShoriData(ID).SentakuGotoSyoriNo(1)
        TextBox10.Text = MyData.ShoriData(ID).SentakuGotoSyoriNo(2)
        TextBox11.Text = MyData.ShoriData(ID).SentakuGotoSyoriNo(3)
        TextBox12.Text = MyData.ShoriData(ID).SentakuGotoSyoriNo(4)
        TextBox13.Text = MyData.ShoriData(ID).HaikeiFile
        TextBox14.Text = MyData.ShoriData(ID).MusicFile
        TextBox15.Text = CStr(MyData.ShoriData(ID).IsHikeiTextBefore)
        TextBox16.Text = CStr(MyData.ShoriData(ID).IsMusicTextBefore)
        TextBox17.Text = CStr(MyData.ShoriData(ID).DataFileTop)
        TextBox18.Text = CStr(MyData.ShoriData(ID).DataFileLeft)
        TextBox19.Text = CStr(MyData.ShoriData(ID).NextTextID)
        ' The indexer (0)..(4) is read at the places where SaveRecord writes CaraGazou(0)..(4),
        ' and LoadCaractors opens S(i) as a picture file.
        TextBox20.Text = MyData.ShoriData(ID)(0)
        TextBox21.Text = CStr(MyData.ShoriData(ID).CaraGazouTop(0))
        TextBox22.Text = CStr(MyData.ShoriData(ID).CaraGazouLeft(0))
        TextBox23.Text = MyData.ShoriData(ID).CaraWaveFile
        TextBox24.Text = MyData.ShoriData(ID)(1)
        TextBox25.Text = CStr(MyData.ShoriData(ID).CaraGazouTop(1))
        TextBox26.Text = CStr(MyData.ShoriData(ID).CaraGazouLeft(1))
        TextBox27.Text = MyData.ShoriData(ID).DataFileName
        TextBox28.Text = MyData.ShoriData(ID).YobiStr(0)
        TextBox29.Text = MyData.ShoriData(ID)(2)
        TextBox30.Text = CStr(MyData.ShoriData(ID).CaraGazouTop(2))
        TextBox31.Text = CStr(MyData.ShoriData(ID).CaraGazouLeft(2))
        TextBox32.Text = MyData.ShoriData(ID)(3)
        TextBox33.Text = CStr(MyData.ShoriData(ID).CaraGazouTop(3))
        TextBox34.Text = CStr(MyData.ShoriData(ID).CaraGazouLeft(3))
        TextBox35.Text = MyData.ShoriData(ID)(4)
        TextBox36.Text = CStr(MyData.ShoriData(ID).CaraGazouTop(4))
        TextBox37.Text = CStr(MyData.ShoriData(ID).CaraGazouLeft(4))
        TextMainText.Text = MyData.ShoriData(ID).Maintext
        LabelMainText.Text = MyData.ShoriData(ID).Maintext
        ' Static, so the entry number keeps counting across scene files for the life of the form.
        sTextOutID += 1
        Dim s As String = MyData.ShoriData(ID).Maintext
        ' Text over 50 characters gets a line break after the 50th: 120 characters become 50,
        ' CRLF, then 70.
        If s.Length > 50 Then s = VBLeft(MyData.ShoriData(ID).Maintext, 50) & vbCrLf & VBRight(MyData.ShoriData(ID).Maintext, MyData.ShoriData(ID).Maintext.Length - 50)
        Me.LogStr = LogStr & vbCrLf & vbCrLf & sTextOutID & ": " & s
        ' Only the last 1000 characters are kept; an 1100-character log loses its first 100, which
        ' can cut an entry in half.
        If LogStr.Length > 1000 Then
            LogStr = VBRight(LogStr, 1000)
        End If
    End Sub


    ''更新処理★
    '';
    '' NextTextID + ID と GoidNoで更新する

#End Region

#Region "シナリオ処理"

    ''' <summary>
    ''' GoIDno, when given, is used as the record index directly; otherwise ID is looked up as a
    ''' step ID. An unknown ID beeps and leaves the screen and NowPageNo unchanged. NowPageNo is set
    ''' before TextOut and LabelSelection_Load because LabelSelection_Load reads it.
    ''' </summary>
    Public Sub Syori_Excute(ByVal ID As Long, Optional ByVal GoIDno As Long = -1)
        Dim CNo As Long
        If GoIDno = -1 Then
            CNo = MyData.GetIDtoRecord(ID)
        Else
            CNo = GoIDno
        End If

        If CNo = -1 Then
            Beep()
            Exit Sub
        End If
        Me.NowPageNo = CNo

        TextOut(CNo)

        ' Index 0 is the first record of the loaded file, as after switching files or returning to
        ' contents; every registered side window is closed then.
        If CNo = 0 Then
            ''前の別紙をすべてUnload
            UnloadTargetForm()

        End If


        Dim SD As ClassShoriData.lShoriData
        SD = MyData.ShoriData(CNo)
        Cursor.Current = Cursors.WaitCursor
        ' Stops the arrow blinking while the screen is rebuilt; it is switched back on at the end.
        Me.Timer1.Enabled = False

        ' Old choice labels are always removed, which also re-enables Next. New labels, which
        ' disable Next again, are made only when the step has choices.
        LabelSelection_Unload()
        If SD.SentakushinoKazu > 0 Then
            LabelSelection_Load()

        End If

        ' An unchanged music path keeps the current loop; a different one restarts, and a missing
        ' one stops the player.
        BackMusicPlaySound(MyKetuGouClass.GetFileName(SD.MusicFile, True))
        If Not SD.CaraWaveFile = "" Then
            TanpatuMusicPlaySound(MyKetuGouClass.GetFileName(SD.CaraWaveFile, True))
        End If

        ' The previous background is released once the next one is set.
        Dim OldImage As Image = PictureBoxMain.Image
        ' A new Bitmap is always assigned, blank or copied, so LoadCaractors can draw on
        ' PictureBoxMain.Image for every step.
        If Not IsFileExsist(MyKetuGouClass.GetFileName(SD.HaikeiFile, True)) Then
            ' A blank picture of the box's size, so that characters can still be drawn on it.
            PictureBoxMain.Image = New Bitmap(PictureBoxMain.Width, PictureBoxMain.Height)
        Else
            ' The stream is closed as soon as CopyPicture returns, so the picture file is not held
            ' open afterwards.
            Dim s As New System.IO.FileStream(MyKetuGouClass.GetFileName(SD.HaikeiFile, True), System.IO.FileMode.Open, System.IO.FileAccess.Read)
            PictureBoxMain.Image = CopyPicture(s)
            s.Close()
            ' Stretching happens only when the picture is smaller in both directions. For example,
            ' 640x480 in a 780x400 box is not shorter, so it is shown at its own size from the
            ' top-left and clipped.
            If PictureBoxMain.Image.Size.Width < PictureBoxMain.Width And PictureBoxMain.Image.Size.Height < PictureBoxMain.Height Then
                PictureBoxMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Else
                PictureBoxMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
            End If
            NowHaikeiFile = SD.HaikeiFile
        End If
        ' The old picture is disposed only after the new one is assigned, so the box never holds a
        ' disposed image.
        If Not OldImage Is Nothing Then OldImage.Dispose()


        ' YobiStr(0) is the side window's title, and a window already open with that title is
        ' reused.
        LoadDatas(Me.MyData.ShoriData(CNo).DataFileName, Me.MyData.ShoriData(CNo).YobiStr(0))


        ' Characters are drawn into the new background bitmap itself, so this must follow the
        ' background step; drawn earlier, they would be replaced.
        LoadCaractors(Me.MyData.ShoriData(CNo))

        Cursor.Current = Cursors.Default
        Me.Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Side windows still open are matched by title. A match is brought forward and becomes
    ''' ActiveDataWindow.
    ''' </summary>
    Private Function IsDataFormExist(ByVal DataTitle As String, ByVal fs() As Form) As Boolean
        Dim i As Long
        ' Windows the user already closed stay in the list and are skipped by the IsDisposed test.
        For i = 0 To fs.Count - 1
            If Not fs(i).IsDisposed AndAlso fs(i).Text = DataTitle Then
                fs(i).Activate()
                ActiveDataWindow = fs(i)
                Return True
            End If
        Next
        Return False

    End Function
#Region "DataForm"
    ''すでに出されている小窓たち
    Private Sub LoadDatas(ByVal DataFileName As String, ByVal DataTitle As String)
        ' A failure such as an unreadable picture is passed over, and the step is shown without
        ' the sheet.
        On Error Resume Next
        ' Static across calls and scene files, so a title such as "別紙1" brings the existing window
        ' forward instead of opening a second one.
        Static DataForm() As Form
        Dim f As New Form
        ' An empty or missing file name leaves the side windows as they are.
        If IsFileExsist(MyKetuGouClass.GetFileName(DataFileName, True)) Then
            If Not IsDataFormExist(DataTitle, DataForm) Then

                Dim s As New System.IO.FileStream(MyKetuGouClass.GetFileName(DataFileName, True), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                f.BackgroundImage = CopyPicture(s)
                s.Close()
                f.BackgroundImageLayout = ImageLayout.Stretch
                f.Text = DataTitle
                ' Appends f: with three sheets UBound is 2, the array is grown to index 3, and f
                ' goes there.
                If DataForm.Count = 0 Then
                    ReDim DataForm(0)
                Else

                    ReDim Preserve DataForm(UBound(DataForm) + 1)
                End If

                DataForm(UBound(DataForm)) = f


                ' The new sheet becomes the target of the side-window key and click handlers, and
                ' is closed when index 0 is next shown.
                ActiveDataWindow = f
                SetUnloadTargetForm(f)
                ' Fixed 410x500 window with the picture stretched to fill it.
                f.Height = 500
                f.Width = 410
                f.Show()

            End If
        End If
    End Sub

    ''' <summary>
    ''' A copy of the picture read from s, so that s can be closed at once and the copy drawn on,
    ''' even when the file's own pixels are paletted.
    ''' </summary>
    Private Function CopyPicture(ByVal s As System.IO.Stream) As Bitmap
        ' Using disposes the decoded image; only the new Bitmap, drawn from it, is returned.
        Using Loaded As Image = System.Drawing.Image.FromStream(s)
            Return New Bitmap(Loaded)
        End Using
    End Function

    ''' <summary>
    ''' Draws up to five character pictures (indexes 0..4) at their own size, with the top-left at
    ''' CaraGazouLeft and CaraGazouTop. For example, Left 300, Top 120 and a 200x400 picture cover
    ''' (300,120) to (500,520). Entries that are Nothing or do not pass IsFileExsist are skipped.
    ''' </summary>
    Private Sub LoadCaractors(ByRef S As ClassShoriData.lShoriData)
        Dim imageAttre As New System.Drawing.Imaging.ImageAttributes
        Dim imageOffset As Point
        Dim ChImage As Image = Nothing
        Dim i As Long
        i = 0
        Do
            If Not S(i) Is Nothing Then
                If IsFileExsist(MyKetuGouClass.GetFileName(S(i), True)) Then
                    Dim fs As New System.IO.FileStream(MyKetuGouClass.GetFileName(S(i), True), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    ChImage = Image.FromStream(fs)
                    Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Me.PictureBoxMain.Image)

                    ' Only pure white pixels are left out, so the background shows through them;
                    ' near-white pixels are still drawn.
                    imageAttre.SetColorKey(Color.White, Color.White)
                    imageOffset.X = S.CaraGazouLeft(i)
                    imageOffset.Y = S.CaraGazouTop(i)
                    g.DrawImage(ChImage, New Rectangle(imageOffset, ChImage.Size), 0, 0, ChImage.Width, ChImage.Height, GraphicsUnit.Pixel, imageAttre)
                    g.Dispose()
                    ChImage.Dispose()
                    ' The stream stays open while the picture is drawn.
                    fs.Close()
                End If
            End If
            i = i + 1
        Loop While i <= 4

    End Sub

    ''' <summary>
    ''' Playback goes through My.Computer.Audio.Play with BackgroundLoop, which replaces whatever
    ''' that API was already playing. The SoundPlayer created here is only kept so that a later
    ''' missing file can stop and dispose it. TFileDelete passes "" to reset NowBackMusicFile.
    ''' </summary>
    Private Sub BackMusicPlaySound(ByVal waveFileName As String)
        On Error Resume Next
        Static BackMusicSoundPlayer As SoundPlayer = Nothing
        If NowBackMusicFile = waveFileName Then Exit Sub
        NowBackMusicFile = waveFileName
        ' A new path that fails IsFileExsist stops and drops the player and returns without
        ' starting anything.
        If Not BackMusicSoundPlayer Is Nothing And Not IsFileExsist(waveFileName) Then
            BackMusicSoundPlayer.Stop()
            BackMusicSoundPlayer.Dispose()
            BackMusicSoundPlayer = Nothing

            Exit Sub
        End If
        If IsFileExsist(waveFileName) Then
            BackMusicSoundPlayer = New SoundPlayer(waveFileName)
            My.Computer.Audio.Play(waveFileName, AudioPlayMode.BackgroundLoop)
        End If

    End Sub
    ''' <summary>
    ''' Plays the step's voice once through DirectMusic: the segment starts at 0 with no repeats,
    ''' audio is bound to this form's window, and the objects are locals of this call. Any error
    ''' jumps to Err1.
    ''' </summary>
    Private Sub TanpatuMusicPlaySound(ByVal waveFileName As String)
        On Error GoTo Err1
        If Not IsFileExsist(waveFileName) Then Exit Sub
        Dim DX8 As DirectX8
        Dim AudioParam As DMUS_AUDIOPARAMS
        Dim Segment As DirectMusicSegment8
        Dim SegState As DirectMusicSegmentState8
        Dim Loader As DirectMusicLoader8
        Dim Perf As DirectMusicPerformance8
        DX8 = New DirectX8
        AudioParam = New DMUS_AUDIOPARAMS
        Loader = DX8.DirectMusicLoaderCreate()
        Segment = Loader.LoadSegment(waveFileName)
        Segment.SetStartPoint(0)
        Segment.SetRepeats(0)
        Perf = DX8.DirectMusicPerformanceCreate()

        Perf.InitAudio(Me.Handle, _
        CONST_DMUS_AUDIO.DMUS_AUDIOF_ALL, _
        AudioParam)
        Perf.SetMasterAutoDownload(True)

        'DirectXの初期化のために一定時間待つ必要がある
        Threading.Thread.Sleep(50)

        ' Starts the segment at once on the primary performance, returning its state object.
        SegState = Perf.PlaySegmentEx(Segment, _
        0, _
        0, Nothing, Nothing)
        Exit Sub

' Fallback on any DirectMusic error: the voice file is played as a loop through My.Computer.Audio,
' replacing the background music. It is also recorded in NowBackMusicFile, so the next
' BackMusicPlaySound call restarts music only when given a different path.
Err1:

        On Error Resume Next
        Static BackMusicSoundPlayer As SoundPlayer = Nothing
        NowBackMusicFile = waveFileName
        If Not BackMusicSoundPlayer Is Nothing And Not IsFileExsist(waveFileName) Then
            BackMusicSoundPlayer.Stop()
            BackMusicSoundPlayer.Dispose()
            BackMusicSoundPlayer = Nothing

            Exit Sub
        End If
        If IsFileExsist(waveFileName) Then
            BackMusicSoundPlayer = New SoundPlayer(waveFileName)
            My.Computer.Audio.Play(waveFileName, AudioPlayMode.BackgroundLoop)
        End If
    End Sub
    ''' <summary>
    ''' The choice labels made by LabelSelection_Load. lb0..lb4 hold the same labels in WithEvents
    ''' fields, so the Handles clauses of LabelSelect_Click and LabelSelect_DoubleClick attach to
    ''' them; this caps a step at five clickable choices.
    ''' </summary>
    Public Lb() As System.Windows.Forms.Label
    Protected WithEvents lb0 As System.Windows.Forms.Label
    Protected WithEvents lb1 As System.Windows.Forms.Label
    Protected WithEvents lb2 As System.Windows.Forms.Label
    Protected WithEvents lb3 As System.Windows.Forms.Label
    Protected WithEvents lb4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Removes the labels held in Lb and then every child of PictureBoxMain named "0".."4".
    ''' lb0..lb4 still point at the disposed labels until the next load replaces them.
    ''' </summary>
    Private Sub LabelSelection_Unload()
        Dim l As Control
        Dim i As Integer
        If IsArrayNull(Lb) Then
            For i = 0 To Lb.Length - 1
                Lb(i).Dispose()
            Next
        End If
        Lb = Nothing
        Dim i2 As Integer
        ' Loops over a copy, because Dispose takes the control out of PictureBoxMain.Controls and
        ' changing the collection during For Each would throw.
        For Each l In New ArrayList(PictureBoxMain.Controls)
            i2 = 0
            Do
                If l.Name = CStr(i2) Then
                    l.Dispose()

                End If
                i2 = i2 + 1
            Loop While i2 <= 4
        Next

        ' Without choices on screen, Next and the blinking arrow work again.
        Me.ButtonNextText.Enabled = True
    End Sub
    ''' <summary>
    ''' Shows the current step's choices as labels "0", "1", ... inside PictureBoxMain, styled after
    ''' LabelSelect and stacked from its place. ButtonNextText is off while they are up.
    ''' </summary>
    Private Sub LabelSelection_Load()
        ' Reads NowPageNo, so Syori_Excute must set it before calling this.
        Dim SD As ClassShoriData.lShoriData = MyData.ShoriData(NowPageNo)
        Dim i As Integer
        ' SentakushinoKazu 3 gives labels 0..2; Syori_Excute calls this only when the count is
        ' above 0.
        ReDim Lb(SD.SentakushinoKazu - 1)
        For i = 0 To Lb.Length - 1
            Lb(i) = New Label
            Lb(i).Name = CStr(i)
            Lb(i).Text = SD.Sentakushi(i)
            Lb(i).Font = LabelSelect.Font
            Lb(i).ForeColor = LabelSelect.ForeColor
            Lb(i).BackColor = LabelSelect.BackColor
            Lb(i).AutoSize = LabelSelect.AutoSize
            Lb(i).Left = LabelSelect.Left
            ' Labels are spaced by the template's height plus 10: with Top 300 and Height 20 they
            ' sit at 300, 330 and 360.
            Lb(i).Top = LabelSelect.Top + i * (LabelSelect.Height + 10)
            PictureBoxMain.Controls.Add(Lb(i))
        Next
        ' Assigning a WithEvents field moves its handlers to the new label; slots above the count
        ' keep their old disposed labels.
        If Lb.Length > 0 Then lb0 = Lb(0)
        If Lb.Length > 1 Then lb1 = Lb(1)
        If Lb.Length > 2 Then lb2 = Lb(2)
        If Lb.Length > 3 Then lb3 = Lb(3)
        If Lb.Length > 4 Then lb4 = Lb(4)
        Me.ButtonNextText.Enabled = False
    End Sub
#End Region
#Region "ボタンたち"
    ''' <summary>
    ''' NextTextID is a step ID, looked up by Syori_Excute.
    ''' </summary>
    Private Sub ButtonNextText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextText.Click

        Syori_Excute(Me.MyData.ShoriData(Me.NowPageNo).NextTextID)

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectionNo = 4 '入力選択肢の数 0にしないとDirctXがメモリリークする
        ReDim SelectionStr(4)
        Dim i As Integer
        For i = 0 To 4
            SelectionStr(i) = "選択肢 " & CStr(i + 1)
        Next

        LabelSelection_Load()

    End Sub
    ''' <summary>
    ''' Only one choice is red at a time, and GetSelectLabel and Enter rely on that mark.
    ''' FormMain_KeyDown also calls this with a KeyEventArgs.
    ''' </summary>
    Private Sub LabelSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb0.Click, lb1.Click, lb2.Click, lb3.Click, lb4.Click
        Dim il As Control
        Dim i As Integer
        For Each il In PictureBoxMain.Controls
            i = 0
            Do
                If il.Name = CStr(i) Then
                    il.ForeColor = Color.Black
                End If
                i = i + 1
            Loop While i <= 4
        Next

        sender.forecolor = Color.Red

    End Sub

    ''' <summary>
    ''' The label's Name ("0".."4") is its choice index. A target of 0 or more is a step ID shown by
    ''' Syori_Excute; a negative target is an ExtShori code, given the choice's text as its file
    ''' name argument. The labels are removed first in either case.
    ''' </summary>
    Private Sub LabelSelect_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb4.DoubleClick, lb3.DoubleClick, lb2.DoubleClick, lb1.DoubleClick, lb0.DoubleClick
        LabelSelection_Unload()
        If MyData.ShoriData(NowPageNo).SentakuGotoSyoriNo(sender.name) < 0 Then
            ExtShori(MyData.ShoriData(Me.NowPageNo).SentakuGotoSyoriNo(sender.name), MyData.ShoriData(Me.NowPageNo).Sentakushi(sender.name))
            If MyData.ShoriData(NowPageNo).SentakuGotoSyoriNo(sender.name) = -4 Then
                ' The step goes on to its NextTextID, looked up as an ID. The main window is then
                ' minimised, leaving Form2 and the sheets on screen.
                Syori_Excute(MyData.ShoriData(Me.NowPageNo).NextTextID)
                Me.WindowState = FormWindowState.Minimized

            End If


        Else
            Syori_Excute(MyData.ShoriData(NowPageNo).SentakuGotoSyoriNo(sender.name))
        End If
    End Sub

#Region "外部処理"
    ''' <summary>
    ''' -1 deletes temp files and ends the process at once. -2 opens another scene file, -3 restores
    ''' saved progress, and -4 opens Form2 with side sheets. Other values do nothing.
    ''' </summary>
    Private Sub ExtShori(ByVal ShoriNo As Long, Optional ByVal OFilename As String = "")
        Select Case ShoriNo
            Case Is = -1
                TFileDelete()
                End
            Case Is = -2
                Dim sstr As String = Me.SampleFile
                Dim sNo As Long = Me.MyData.ShoriData(Me.NowPageNo).ID

                ' The choice text names the file: "Lesson2" looks for "Lesson2.csv" through
                ' GetFileName.
                If IsFileExsist(MyKetuGouClass.GetFileName(OFilename & ".csv", True)) Then
                    Me.SampleFile = OFilename & ".csv"
                    MyData = New ClassShoriData.AllShoriData(MyKetuGouClass.GetFileName(SampleFile, True))
                    Syori_Excute(0)
                    ' Syori_Excute(0) has already set NowPageNo to the new file's ID-0 record.
                    ' When that record has IsHikeiTextBefore set, YobiStr(16) must be "'" or the
                    ' process ends, and IsLisenceOK must pass or the previous file and step are
                    ' restored.
                    If MyData.ShoriData(Me.NowPageNo).IsHikeiTextBefore Then
                        If Not MyData.ShoriData(Me.NowPageNo).YobiStr(16) = "'" Then End
                        If Not IsLisenceOK() Then
                            MsgBox("利用するライセンスがないです。" & vbCrLf & "ごめんなさい。", vbOKOnly, "太郎と花子の勉強会")
                            SampleFile = sstr
                            MyData = New ClassShoriData.AllShoriData(MyKetuGouClass.GetFileName(sstr, True))
                            ' sNo is the ID of the step shown before the switch, so it is looked
                            ' up as an ID again.
                            Syori_Excute(sNo)
                        End If
                    End If
                Else
                    MsgBox("ファイルがありません", vbOKOnly, "太郎と花子の勉強会")
                    ' Re-shows the current step by its ID, which brings back the choice labels
                    ' removed by the double-click.
                    Syori_Excute(MyData.ShoriData(Me.NowPageNo).ID)
                End If
            Case Is = -3
                Dim FlagOn As Boolean = False
                Dim oldstr As String = ""
                ' GetEncoding(0) is the system ANSI code page, matching Encoding.Default in
                ' DataSave. TextFieldParser skips blank lines. The first record's first field is
                ' the step ID, and each later record's first field is one log line.
                Using Rs As New Microsoft.VisualBasic.FileIO.TextFieldParser(AppPath_Add("SaveData.csv"), System.Text.Encoding.GetEncoding(0))
                    Rs.TextFieldType = FileIO.FieldType.Delimited
                    Rs.SetDelimiters(",")
                    Dim sRs() As String
                    Do While Not Rs.EndOfData
                        sRs = Rs.ReadFields
                        If Not FlagOn Then
                            Dim sstr As String
                            sstr = GetResistry("Sdata")
                            ' The scene file comes from the registry value "Sdata". While it fails
                            ' IsFileExsist, FlagOn stays false and each following record is tried
                            ' as the position.
                            If IsFileExsist(MyKetuGouClass.GetFileName(sstr, True)) Then
                                ''ここでMydataに一旦書き込んで
                                SampleFile = sstr
                                MyData = New ClassShoriData.AllShoriData(MyKetuGouClass.GetFileName(SampleFile, True))
                                ' The ID field is text, converted to Long and looked up as a step
                                ' ID.
                                Syori_Excute(sRs(0))
                                FlagOn = True
                                ' Cleared after Syori_Excute, because TextOut has just appended
                                ' the restored step; the log is then rebuilt from the later
                                ' records.
                                LogStr = ""
                            End If
                        Else
                            oldstr = sRs(0)
                            ' Restored lines are split again at 50 characters and joined with
                            ' blank lines, the same way TextOut formats new entries.
                            If oldstr.Length > 50 Then oldstr = VBLeft(oldstr, 50) & vbCrLf & VBRight(oldstr, oldstr.Length - 50)
                            LogStr = LogStr & vbCrLf & vbCrLf & oldstr

                        End If
                    Loop
                    ' Opens or refreshes the log window so the restored history is shown.
                    ButtonLog_Click(Nothing, Nothing)
                End Using

            ' YobiStr(1) is Form2's explanation. Choice pairs (text, label number) come from
            ' YobiStr(2,3), (4,5) up to (14,15), and the first empty text ends the list. For
            ' example, YobiStr(2) = "A", YobiStr(3) = "10" and YobiStr(4) = "" give one pair. Both
            ' arrays stay Nothing when YobiStr(2) is empty.
            Case Is = -4

                Dim SentakuShi() As String = Nothing
                Dim SentakuShinolabelNo() As String = Nothing
                ''解析せよ
                Dim iKFlag As Boolean = False '選択肢が存在するか

                Dim BevKaisetsu As String = Me.MyData.ShoriData(Me.NowPageNo).YobiStr(1)
                Dim i As Integer = 2

                Do
                    If MyData.ShoriData(Me.NowPageNo).YobiStr(i * 2 - 2) = "" Then Exit Do
                    If Not iKFlag Then
                        ReDim SentakuShi(0)
                        ReDim SentakuShinolabelNo(0)
                        iKFlag = True
                    Else
                        ReDim Preserve SentakuShi(SentakuShi.Length)
                        ReDim Preserve SentakuShinolabelNo(SentakuShinolabelNo.Length)
                    End If
                    ' i starts at 2, so pair i goes to 0-based slot i - 2.
                    SentakuShi(i - 2) = MyData.ShoriData(Me.NowPageNo).YobiStr(i * 2 - 2)
                    SentakuShinolabelNo(i - 2) = MyData.ShoriData(Me.NowPageNo).YobiStr(i * 2 - 1)
                    i = i + 1
                Loop While i <= 8
                Dim Fr2 As Form
                Fr2 = New Form2(BevKaisetsu, SentakuShi, SentakuShinolabelNo)
                SetUnloadTargetForm(Fr2)
                Dim i2 As Integer
                ' YobiStr(17)..YobiStr(20) are opened as sheets titled 別紙1..別紙4; empty or missing
                ' names open nothing.
                For i2 = 17 To 20
                    LoadDatas(Me.MyData.ShoriData(Me.NowPageNo).YobiStr(i2), "別紙" & CStr(i2 - 16))

                Next
                Fr2.Show()
                Fr2.Activate()
            Case Else
        End Select


    End Sub
#End Region

    ''' <summary>
    ''' Returns the header file name whose GetResistCode equals baseS, or "" when no name matches.
    ''' </summary>
    Private Function GetFileNameFromBaseS(ByVal baseS As String) As String
        Dim i As Long
        For i = 0 To MyKetuGouClass.FileNum - 1
            With MyKetuGouClass.Header
                If GetResistCode(.FileName(i)) = baseS Then
                    Return MyKetuGouClass.Header.FileName(i)
                End If
            End With
        Next

        Return ""

    End Function
#End Region
#Region "おまけ機能"
    ''' <summary>
    ''' The reverse of TextOut: writes the editor fields back into record Index, then saves the
    ''' whole scene file where it was loaded from. A locked record also gets YobiStr(16) = "'".
    ''' </summary>
    Public Sub SaveRecord(ByVal Index As Long)
        With MyData.ShoriData(Index)
            ' Each numeric field must hold a number and each flag text CBool accepts, or the
            ' conversion throws. Fields before the failing one are then already changed in memory,
            ' but SaveToFile is not reached.
            .ID = CLng(TextBox1.Text)
            .SentakushinoKazu = CLng(TextBox2.Text)
            .Sentakushi(0) = TextBox3.Text
            .Sentakushi(1) = TextBox4.Text
            .Sentakushi(2) = TextBox5.Text
            .Sentakushi(3) = TextBox6.Text
            .Sentakushi(4) = TextBox7.Text
            .SentakuGotoSyoriNo(0) = CLng(TextBox8.Text)
            .SentakuGotoSyoriNo(1) = CLng(TextBox9.Text)
            .SentakuGotoSyoriNo(2) = CLng(TextBox10.Text)
            .SentakuGotoSyoriNo(3) = CLng(TextBox11.Text)
            .SentakuGotoSyoriNo(4) = CLng(TextBox12.Text)
            .HaikeiFile = TextBox13.Text
            .MusicFile = TextBox14.Text
            .IsHikeiTextBefore = CBool(TextBox15.Text)
            .IsMusicTextBefore = CBool(TextBox16.Text)
            .DataFileTop = CLng(TextBox17.Text)
            .DataFileLeft = CLng(TextBox18.Text)
            .NextTextID = CLng(TextBox19.Text)
            .CaraGazou(0) = TextBox20.Text
            .CaraGazouTop(0) = CLng(TextBox21.Text)
            .CaraGazouLeft(0) = CLng(TextBox22.Text)
            .CaraWaveFile = TextBox23.Text
            .CaraGazou(1) = TextBox24.Text
            .CaraGazouTop(1) = CLng(TextBox25.Text)
            .CaraGazouLeft(1) = CLng(TextBox26.Text)
            .DataFileName = TextBox27.Text
            .YobiStr(0) = TextBox28.Text
            .CaraGazou(2) = TextBox29.Text
            .CaraGazouTop(2) = CLng(TextBox30.Text)
            .CaraGazouLeft(2) = CLng(TextBox31.Text)
            .CaraGazou(3) = TextBox32.Text
            .CaraGazouTop(3) = CLng(TextBox33.Text)
            .CaraGazouLeft(3) = CLng(TextBox34.Text)
            .CaraGazou(4) = TextBox35.Text
            .CaraGazouTop(4) = CLng(TextBox36.Text)
            .CaraGazouLeft(4) = CLng(TextBox37.Text)
            .Maintext = TextMainText.Text
            ' The marker is only set here, never cleared when the flag is false.
            If .IsHikeiTextBefore Then .YobiStr(16) = "'"
        End With
        MyData.SaveToFile(MyKetuGouClass.GetFileName(SampleFile, True))
    End Sub
    ''' <summary>
    ''' The scroll range is widened to cover the new record before it is shown by its ID.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim NewRecord As ClassShoriData.lShoriData = MyData.Record_Add()
        VScrollBar1.Maximum = MyData.ShoriData.Length - 1
        Syori_Excute(NewRecord.ID)
    End Sub
    ''' <summary>
    ''' Saves the record, then shows it again using the ID in TextBox1, which may have just been
    ''' edited. The scene name loses its last four characters before ".csv" is added, so "目次.csv"
    ''' stays "目次.csv".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveRecord(NowPageNo)
        VScrollBar1.Maximum = MyData.ShoriData.Length - 1
        Syori_Excute(CLng(TextBox1.Text))
        MyKetuGouClass.CopyTempFileToDataFoler(VBLeft(SampleFile, Len(SampleFile) - 4) & ".csv")
    End Sub
    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' The scroll value is passed as a step ID, not an index; a value with no matching ID
        ' beeps.
        Syori_Excute(VScrollBar1.Value)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LabelSelection_Unload()
        ' Rebuilds the current step from its ID, including its choices and pictures.
        Syori_Excute(MyData.ShoriData(NowPageNo).ID)
    End Sub
#End Region
#End Region

    Private Sub TextBox28_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox28.TextChanged

    End Sub

    ''' <summary>
    ''' One log window is kept in the Static Fr2 and holds a single label. A window whose handle is
    ''' gone is rebuilt by the recursive call, and the loop below then finds that window's label.
    ''' The window is registered for closing on every call.
    ''' </summary>
    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        Static Fr2 As Form
        Dim Lb As Label = Nothing
        On Error Resume Next
        If Fr2 Is Nothing Then
            Fr2 = New Form
            Lb = New Label
            Fr2.Controls.Add(Lb)
            ' A fixed-width font keeps the 50-character log lines aligned.
            Lb.Font = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
            Lb.AutoSize = True
            Lb.Text = LogStr
            Fr2.Text = "これまでのいきさつ"
            Fr2.BackColor = Color.White
            Fr2.Show()

        Else
            If Not Fr2.IsHandleCreated Then
                Fr2 = Nothing
                ButtonLog_Click(sender, e)
            End If
            Dim l As Control
            For Each l In Fr2.Controls
                Lb = l
            Next
            Lb.Text = LogStr
            Fr2.Activate()

        End If
        ActiveDataWindow = Fr2
        SetUnloadTargetForm(Fr2)
    End Sub

    ''' <summary>
    ''' Overwrites SaveData.csv beside the application. The ID goes first, followed by the log, in
    ''' Encoding.Default so that ExtShori -3 reads it back with the same code page.
    ''' </summary>
    Private Sub DataSave(ByVal IDNo As String)
        Dim sb As New Text.StringBuilder
        Dim sw As New System.IO.StreamWriter(AppPath_Add("SaveData.csv"), False, System.Text.Encoding.Default)
        Dim rstr As String = ""
        ' SetResistry ignores an empty value, so an empty SampleFile leaves the previous scene
        ' name in the registry.
        SetResistry("Sdata", SampleFile)
        'ID,Log
        rstr = rstr & IDNo & ","
        ' The ID is the first field of the first line, and the log follows the comma. Each log line
        ' is one field, quoted by CsvField when it holds a comma or quote, so it reads back whole.
        rstr = rstr & System.Text.RegularExpressions.Regex.Replace(LogStr, "[^\r\n]+", Function(m) CsvField(m.Value))
        sb.Append(rstr)
        'ファイルに書き込む
        sw.Write(sb.ToString)
        sw.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' Saves the current step's ID, not its record index.
        DataSave(MyData.ShoriData(NowPageNo).ID)

    End Sub

    Private Sub 保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存SToolStripMenuItem.Click
        ButtonSave_Click(sender, e)
    End Sub

    Private Sub 続きを開くLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 続きを開くLToolStripMenuItem.Click

        ' The restore asks for confirmation because ExtShori -3 replaces the loaded file, step and
        ' log.
        If Not IsFileExsist(AppPath_Add("SaveData.csv")) Then
            MsgBox("保存されたデータがありません", vbOKOnly, "太郎と花子の勉強会")
            Exit Sub
        End If
        If MsgBox("現在の状態は破棄します。よろしいですか？", vbYesNo, "太郎と花子の勉強会") = vbYes Then
            ExtShori(-3)

        End If

    End Sub

    Private Sub ログLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ログLToolStripMenuItem.Click
        ButtonLog_Click(sender, e)
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Left clicks on the text or the blinking arrow advance only while no choices are up, since
    ''' choices disable ButtonNextText.
    ''' </summary>
    Private Sub LabelMainText_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelMainText.Click, PictureBox1.Click
        If Me.ButtonNextText.Enabled Then
            If e.Button = Windows.Forms.MouseButtons.Left Then

                Syori_Excute(MyData.ShoriData(NowPageNo).NextTextID)
            End If
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Form3 gets the current record and is shown modally.
        Dim fr3 As New Form3(MyData.ShoriData(NowPageNo))
        fr3.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim s As String
        Dim s2 As String
        ' The generated code is put in the second box as its default text so that it can be
        ' copied.
        s = InputBox("PCに固有のコードを入力して下さい")
        s2 = InputBox("生成しました", , GetResistCode(s))

    End Sub

    Private Function IsLisenceOK() As Boolean
        Dim s As String
        ' An absent registry value reaches IsResistCodeOk as "".
        s = GetResistry("Lisence")
        Return IsResistCodeOk(s)

    End Function

    Private Sub ライセンスキーの入力LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライセンスキーの入力LToolStripMenuItem.Click
        If IsLisenceOK() Then
            MsgBox("すでに登録済みです", vbOKOnly, "太郎と花子の勉強会")
            Exit Sub
        End If
        Dim s As String
        s = InputBox("ライセンスキーを入力して下さい", "ライセンスキーの入力")
        If s = "" Then Exit Sub
        ' The key is written to the registry only after IsResistCodeOk accepts it.
        If IsResistCodeOk(s) Then
            MsgBox("ありがとうございました！", vbOKOnly, "太郎と花子の勉強会")
            SetResistry("Lisence", s)
        Else
            MsgBox("エラーです", vbOKOnly, "太郎と花子の勉強会")
        End If


    End Sub

    Private Sub 固有コードの作成CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 固有コードの作成CToolStripMenuItem.Click
        If IsLisenceOK() Then
            MsgBox("すでに登録済みです", vbOKOnly, "太郎と花子の勉強会")
            Exit Sub
        End If
        ' The code is shown as the default text of an input box so that it can be copied.
        InputBox("生成しました。", "このコードをコピーして利用して下さい。", GetResistBaseCode()) '基本である自分のPCなら常に有効
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Overwrites the stored license value with a fixed text; IsLisenceOK decides whether it
        ' passes.
        SetResistry("Lisence", "dummy")
    End Sub

    Private Sub TextBox15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.TextChanged

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        MsgBox("ライセンスがあるときのみ開けるようなファイルにするときは、ID=のここをtrueにする。同時にyobistr(16)= '　が自動入力される。yobistrは、不正なファイルのトラップです。ID=以外は、トラップ用にランダムに値が入ります。")
    End Sub

    ''' <summary>
    ''' Walks f from 0 to the record count and shows each f as a step ID. For f above 0, about one
    ''' time in three it sets the lock flag, then saves the record at NowPageNo. An f with no
    ''' matching ID beeps and the previous record is saved again.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim f As Long
        Dim r As System.Random
        Dim t As Integer
        For f = 0 To MyData.ShoriData.Length - 1
            Me.Text = CStr(f) & "/" & CStr(MyData.ShoriData.Length)
            Syori_Excute(f)
            If Not f = 0 Then

                r = New Random
                t = r.Next(3)
                If t = 0 Then
                    Me.TextBox15.Text = "true"
                End If
                Me.SaveRecord(Me.NowPageNo)
            End If
        Next
    End Sub

    Private Sub ステップ番号の表示SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ステップ番号の表示SToolStripMenuItem.Click
        ' Shows the step's ID, the value that the jump menu and Syori_Excute expect.
        MsgBox("ステップ番号:" & CStr(MyData.ShoriData(NowPageNo).ID), vbOKOnly, "太郎と花子の勉強会")

    End Sub

    Private Sub 特定ステップへGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 特定ステップへGToolStripMenuItem.Click
        If IsLisenceOK() Then
            If MsgBox("現在の状態は破棄されます。よろしいですか？", vbYesNo, "太郎と花子の勉強会") = vbYes Then
                Dim s As String
                s = InputBox("ステップ番号を入力して下さい", "太郎と花子の勉強会")
                On Error Resume Next
                ' A non-numeric entry makes CLng fail, and the jump is skipped.
                If Not s = "" Then Syori_Excute(CLng(s))
            End If
        Else
            MsgBox("ライセンスがありません。ごめんなさい。", vbOKOnly, "太郎と花子の勉強会")
        End If
    End Sub
#Region "TFile"
    ''' <summary>
    ''' Resets the music state, deletes each file in MyKetuGouClass.TFileName, and then the temp
    ''' folder. Error 76 is passed over, other errors are reported, and Resume Next goes on to the
    ''' next file.
    ''' </summary>
    Private Sub TFileDelete()
        On Error GoTo Err1
        BackMusicPlaySound("")
        If MyKetuGouClass.TFileName Is Nothing Then Exit Sub
        Dim i As Long
        For i = 0 To MyKetuGouClass.TFileName.Length - 1
            System.IO.File.Delete(MyKetuGouClass.TFileName(i))
        Next
        TFileDelete2()
        Exit Sub
Err1:
        If Err.Number <> 76 Then ''パスが存在しません。76だと気にしない
            MsgBox("ファイル削除えらー TFileDelete" & Err.Description)
        End If
        Resume Next
    End Sub
    Private Sub TFileDelete2()
        On Error GoTo Err1
        ' A missing temp folder raises error 76, which is passed over, so this can run at load
        ' before the folder exists.
        System.IO.Directory.Delete(GetAppPath() & "\temp", True) '再帰的に削除する
        Exit Sub
Err1:
        If Err.Number <> 76 Then ''パスが存在しません。76だと気にしない
            MsgBox("ファイル削除えらー TFileDelete2" & Err.Description)
        End If
        Resume Next

    End Sub
#End Region

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Cursor.Current = Cursors.WaitCursor
        ' Builds a new MyKetuGouClass from the application data folder into "dat"; MyData itself
        ' is not reloaded.
        MyKetuGouClass = New ClassKetugou
        MyKetuGouClass.FileKetugou(AppDataPath_Add(""), AppPath_Add("dat"))
        VScrollBar1.Maximum = MyData.ShoriData.Length - 1
        Syori_Excute(CLng(TextBox1.Text))
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim f As Form4
        ' Form4 receives the shared MyData and the current record index.
        f = New Form4(Me.MyData, Me.NowPageNo)
        f.Show()
    End Sub
#Region "左上の連続実行用の矢印"

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The arrow is hidden while choices are up and blinks once per tick otherwise.
        If Not Me.ButtonNextText.Enabled Then
            PictureBox1.Visible = False
        Else

            If PictureBox1.Visible Then
                PictureBox1.Visible = False
            Else
                PictureBox1.Visible = True
            End If
        End If

    End Sub
#End Region

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub 終了CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了CToolStripMenuItem.Click
        Me.Close()

    End Sub

    Private Sub 目次へ戻るRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 目次へ戻るRToolStripMenuItem.Click
        ' Returning to contents loads "目次.csv" and shows ID 0, which also closes the side windows
        ' when that record is at index 0.
        If MsgBox("現在の状態は破棄します。よろしいですか？", vbYesNo, "太郎と花子の勉強会") = vbNo Then
            Exit Sub
        End If
        SampleFile = "目次.csv"
        MyData = New ClassShoriData.AllShoriData(MyKetuGouClass.GetFileName(SampleFile, True))

        ''更新処理★

        Syori_Excute(0)

    End Sub
End Class
