' Builds a step-by-step view of a processing flow, starting at the ID passed to the constructor,
' and shows it as columns of labels. The 解析 menu clears the shared WakuD, MaxWidth and MaxHeight
' state. It then walks MyD.ShoriData recursively down to the depth typed in TextBox1, collecting
' measured text blocks per depth, and lays them out. The print and Excel menus only read that
' state, so they do nothing until 解析 has run.
Option Explicit On

Public Class Form4
    Private StartID As Long


    ''' <summary>
    ''' One entry per depth (column); each holds parallel arrays of measured height, wrapped text
    ''' and source ID, with -1000 used as the ID of header and choice rows.
    ''' </summary>
    Private WakuD() As WakuData

    Private Structure WakuData
        Dim Height() As Long
        Dim StrText() As String
        Dim WakuDID() As Long
    End Structure
    ''' <summary>
    ''' Left edge of the last column and the largest stacked bottom, set by SetwakuToLabel and used
    ''' to size and tile the saved bitmap.
    ''' </summary>
    Private MaxWidth As Long
    Private MaxHeight As Long

    Private MyD As ClassShoriData.AllShoriData
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Column i sits at x = 220*i+5 and is 220 wide; its labels stack from y=40, each 5 taller than
    ''' its measured text and followed by a 5-pixel gap.
    ''' </summary>
    Private Sub SetwakuToLabel()

        Dim L As Label

        Dim NowYPos As Long = 0 '段の何段目かの位置
        Dim i As Long
        Dim j As Long
        For i = 0 To WakuD.Length - 1

            '今までの最大のステップ数からスタート
            'その後一つ一つLabelを出しながらNowYPosに足していく。
            NowYPos = 40
            For j = 0 To WakuD(i).Height.Length - 1
                L = New Label
                L.AutoSize = False
                L.Height = WakuD(i).Height(j) + 5
                L.Text = WakuD(i).StrText(j)
                L.Top = NowYPos
                NowYPos += L.Height + 5
                L.Width = 220
                L.Left = 220 * i + 5
                Me.Controls.Add(L)
            Next

            ' MaxHeight only grows, keeping the tallest column bottom seen.
            If MaxHeight < NowYPos Then
                MaxHeight = NowYPos
            End If
        Next

        ' After the loop i equals WakuD.Length, so with 3 columns this gives 220*2+5 = 445, the
        ' left edge of the last column.
        MaxWidth = 220 * (i - 1) + 5

    End Sub

    ''' <summary>
    ''' Searches columns 0 through Count for an entry whose ID matches, returning that column index,
    ''' or -1000 when none matches or WakuD is still Nothing.
    ''' </summary>
    Private Function IsWakuExist(ID As Long, Count As Long) As Long


        'Count≦MaxCountの場合
        '    ID: ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        '         ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        '         ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        '    ID: ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        '         ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        '選択肢がある場合
        'A1B1C1
        '    A2 B2 C2    →A1,B1,C1→A2,B2,C2→A3,B3,C3


        '選択肢があるなしに関わらず、次のIDになる
        'null の場合は、-1000を返す
        '-1000　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        '        ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊
        'PrevID　＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊    (-1なら-1000)
        '        ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊                                     ↑↓(なし）
        '        ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊                                     ↑↓          
        'ID　     ＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊    (-1000)
        '
        Dim i As Long

        If Not WakuD Is Nothing Then
            For i = 0 To Count Step 1
                ' Count may exceed the columns built so far; those indexes are skipped.
                If WakuD.Length - 1 >= i Then
                    If Not WakuD(i).WakuDID Is Nothing Then
                        Dim j As Integer
                        For j = 0 To WakuD(i).WakuDID.Length - 1
                            If WakuD(i).WakuDID(j) = ID Then
                                Return i
                            End If
                        Next

                    End If
                Else
                    'イメージがない
                End If
            Next
        End If
        Return -1000
    End Function

    ''' <summary>
    ''' Fills column Count for ID and recurses one column deeper for each target not yet shown,
    ''' stopping past MaxCount or at a negative ID.
    ''' </summary>
    Private Sub SetWakuData(ID As Long, Count As Long, MaxCount As Long)

        Dim i As Long = 0
        Dim WakuNoCount As Long = -1
        Dim IsVal As Boolean = False

        'Count は現在の段数　LastCount はすでに算出した段数
        '自分の下だけ算出

        If Count > MaxCount Then
            Exit Sub
        End If

        If ID < 0 Then
            Return
        End If


        '************************************************
        'まず、IDがすでに存在するかチェック
        WakuNoCount = IsWakuExist(ID, Count)

        If WakuNoCount = -1000 Then
            IsVal = False
        Else
            '存在する場合
            IsVal = True

        End If
        '*************************************************


        If WakuD Is Nothing Then
            ReDim WakuD(0)
        Else
            ' Recursion only ever asks for one column past an existing one, so growing by a single
            ' slot is enough.
            If WakuD.Length - 1 < Count Then
                ReDim Preserve WakuD(WakuD.Length)
            End If
        End If

        'Maintextを入れる

        If MyD.ShoriData(ID).SentakushinoKazu = 0 Then
            ' When the next ID already sits in an earlier or the same column, the row points back
            ' instead of descending; for example, Count 3 with the target in column 1 reads
            ' "2ステップ前".
            WakuNoCount = IsWakuExist(MyD.ShoriData(ID).NextTextID, Count)
            If WakuNoCount = -1000 Then
                SetThisWakuData("ID: " & ID & " :----メイン----" & MyD.ShoriData(ID).Maintext & " (→ID :" & MyD.ShoriData(ID).NextTextID & ")", WakuD(Count), ID, Count)
            Else
                SetThisWakuData("ID: " & ID & " :----メイン----" & vbCrLf & MyD.ShoriData(ID).Maintext & vbCrLf & "(" & Count - WakuNoCount & "ステップ前←←ID :" & MyD.ShoriData(ID).NextTextID & ")", WakuD(Count), ID, Count)
            End If
        Else
            SetThisWakuData("ID: " & ID & " :----メイン----" & MyD.ShoriData(ID).Maintext & " (選択↓ " & MyD.ShoriData(ID).SentakushinoKazu & "↓)", WakuD(Count), ID, Count)
        End If

        If MyD.ShoriData(ID).SentakushinoKazu = 0 Then
            If MyD.ShoriData(ID).NextTextID >= 0 Then

                ' WakuNoCount is where the next step is already placed: descend only when it is not (-1000).
                If WakuNoCount = -1000 Then
                    SetWakuData(MyD.ShoriData(ID).NextTextID, Count + 1, MaxCount)
                End If
            End If
        Else
            ' Each choice becomes its own row with ID -1000, so rows are deduplicated only by
            ' text; only targets not yet placed in columns 0..Count are expanded.
            For i = 0 To MyD.ShoriData(ID).SentakushinoKazu - 1
                WakuNoCount = IsWakuExist(MyD.ShoriData(ID).SentakuGotoSyoriNo(i), Count)
                If WakuNoCount = -1000 Then
                    SetThisWakuData("　肢" & i + 1 & ": " & MyD.ShoriData(ID).Sentakushi(i) & "→ID:" & MyD.ShoriData(ID).SentakuGotoSyoriNo(i), WakuD(Count), -1000, Count)
                    SetWakuData(MyD.ShoriData(ID).SentakuGotoSyoriNo(i), Count + 1, MaxCount)
                Else
                    SetThisWakuData("　肢" & i + 1 & ": " & MyD.ShoriData(ID).Sentakushi(i) & vbCrLf & "(" & Count - WakuNoCount & "ステップ前←←ID :" & MyD.ShoriData(ID).SentakuGotoSyoriNo(i) & ")", WakuD(Count), -1000, Count)
                End If
            Next
        End If
        Exit Sub

    End Sub


    ''' <summary>
    ''' Appends one wrapped and measured row to column D, skipping it when the column already has
    ''' the same ID or identical wrapped text.
    ''' </summary>
    Private Sub SetThisWakuData(MainText As String, ByRef D As WakuData, ID As Long, Count As Long)
        '自身のWakuDataをセットする
        '停止等は、SetWakuDataで行う
        '***************************************************************************************************************
        Dim G As Graphics

        ' The first row of a new column is a "ステップ: Count+1" header with ID -1000; the call then
        ' repeats itself to add the real row after it.
        If D.Height Is Nothing Then
            '新たに追加
            ReDim D.Height(0)
            ReDim D.StrText(0)
            ReDim D.WakuDID(0)

            D.StrText(D.StrText.Length - 1) = TextKaigyou("ステップ: " & Count + 1 & vbCrLf)
            D.WakuDID(D.WakuDID.Length - 1) = -1000
            G = Me.CreateGraphics()
            D.Height(D.Height.Length - 1) = CLng(G.MeasureString(D.StrText(D.StrText.Length - 1), Me.Font).Height)
            G.Dispose()
            SetThisWakuData(MainText, D, ID, Count)
        Else
            Dim i As Integer
            For i = 0 To D.Height.Length - 1
                If D.WakuDID(i) <> -1000 Then
                    If D.WakuDID(i) = ID Then
                        Return
                    End If

                End If
                If D.StrText(i) = TextKaigyou(MainText) Then
                    Return

                End If
            Next
            '後ろに追加
            ReDim Preserve D.Height(D.Height.Length)
            ReDim Preserve D.StrText(D.StrText.Length)
            ReDim Preserve D.WakuDID(D.WakuDID.Length)

        End If
        D.StrText(D.StrText.Length - 1) = TextKaigyou(MainText)
        D.WakuDID(D.WakuDID.Length - 1) = ID

        ' Height comes from measuring the wrapped text in the form's font, which SetwakuToLabel
        ' uses for label size.
        G = Me.CreateGraphics()
        D.Height(D.Height.Length - 1) = CLng(G.MeasureString(D.StrText(D.StrText.Length - 1), Me.Font).Height)
        G.Dispose()
    End Sub

    ''' <summary>
    ''' Returns "" for empty input; otherwise, for example, 40 characters get breaks after
    ''' characters 19 and 38, and the result always ends with two CRLFs.
    ''' </summary>
    Private Function TextKaigyou(S As String) As String
        '19文字ごとに改行
        Dim Rtn As String = ""
        Dim i As Long = 0
        If S = "" Then
            Return ""
        End If
        For i = 1 To S.Length
            Rtn &= VBRight(VBLeft(S, i), 1)
            ' True exactly when i is a multiple of 19.
            If Int(i / 19) * 19 = i Then
                Rtn &= vbCrLf

            End If
        Next

        Return Rtn & vbCrLf & vbCrLf
    End Function

    Public Sub New(ByVal D As ClassShoriData.AllShoriData, NowId As Long)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.MyD = D
        Me.StartID = NowId
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub 解析ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 解析ToolStripMenuItem.Click


        Dim L As Control
        WakuD = Nothing


        ' Controls are copied into an ArrayList first because disposing a label removes it from
        ' Me.Controls while it is being enumerated.
        For Each L In New ArrayList(Me.Controls)
            ' The exact type name is compared, so controls derived from Label are kept.
            If L.GetType().FullName = "System.Windows.Forms.Label" Then
                L.Dispose()

            End If
        Next
        ' Val reads the leading number of the depth box, and 0 when there is none.
        SetWakuData(StartID, 0, CLng(Val(TextBox1.Text)))

        ' SetwakuToLabel runs only after SetWakuData has filled WakuD, because it reads the
        ' finished column data.
        SetwakuToLabel()
    End Sub

    Private Sub 印刷ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem.Click
        ' Before 解析 there is nothing to save.
        If WakuD Is Nothing Then Exit Sub
        Dim BMP As New Bitmap(Me.Width, Me.Height)

        Dim newBMP As Bitmap = Nothing

        newBMP = New Bitmap(CInt(MaxWidth) + CInt(MaxWidth / Me.Width) * 20, CInt(MaxHeight / Me.Height) * 300 + CInt(MaxHeight))
        Dim Nbmp As Graphics = Graphics.FromImage(newBMP)

        Dim IntW As Long
        Dim IntH As Long
        ' Scrolls the form tile by tile, from the last tile back to the first, captures each view
        ' with DrawToBitmap and pastes it into one large bitmap.
        Me.AutoScrollPosition = New Point(0, 0)

        For IntW = Int(MaxWidth / Me.Width) + 1 To 0 Step -1
            Me.AutoScrollPosition = New Point(Me.Width * IntW, 0)
            For IntH = Int(MaxHeight / Me.Height) + 1 To 0 Step -1
                ' Reading AutoScrollPosition gives negative offsets, so its X is negated to keep
                ' the horizontal scroll while setting the vertical one.
                Me.AutoScrollPosition = New Point(0 - Me.AutoScrollPosition.X, Me.Height * IntH)
                Me.DrawToBitmap(BMP, New Rectangle(0, 0, Me.Width, Me.Height))
                Nbmp.DrawImage(BMP, New Rectangle(IntW * (Me.Width + 10), IntH * Me.Height - 300, Me.Width, Me.Height))
            Next

        Next
        ' FileMode.Create overwrites any earlier 解析.bmp in the executable's folder.
        Dim fs As New System.IO.FileStream(GetAppPath() & "\解析.bmp", System.IO.FileMode.Create, System.IO.FileAccess.Write)
        newBMP.Save(fs, System.Drawing.Imaging.ImageFormat.Bmp)
        fs.Close()
        Nbmp.Dispose() : newBMP.Dispose() : BMP.Dispose()

    End Sub

    Private Sub Form4_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

    End Sub

    ''' <summary>
    ''' Late-bound COM, so Excel must be installed. WakuD is Nothing until 解析 has run, and then
    ''' nothing is sent.
    ''' </summary>
    Private Sub EXCELToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EXCELToolStripMenuItem.Click
        If WakuD Is Nothing Then Exit Sub
        Dim X As Object
        X = CreateObject("Excel.Application")

        X.workbooks.add()
        X.visible = True

        Dim W1 As Long
        Dim W2 As Long


        ' Each column becomes a sheet column and each row a sheet row, shifted by one because
        ' Excel cells are 1-based.
        For W1 = 0 To WakuD.Length - 1

            For W2 = 0 To WakuD(W1).Height.Length - 1
                X.ActiveWorkbook.ActiveSheet.Cells(W2 + 1, W1 + 1) = WakuD(W1).StrText(W2)
            Next

        Next

    End Sub
End Class
