''' <summary>
''' Builds a question-and-answer form at run time and marks the answers typed into it. The
''' constructor adds one label and one text box per question and keeps the expected answers in
''' StrAnswer and the boxes in TextArray at matching indexes. The ファイル menu item calls Saiten to
''' draw the marks, and the exit item asks before closing.
''' </summary>
Public Class Form2
    Public StrAnswer() As String
    Public TextArray() As TextBox

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Public Sub New(ByVal MainText As String, ByVal StrQes() As String, ByVal StrAns() As String)

        ' メモ: 以下に示すプロシージャは Windows フォーム デザイナで必要です。
        ' Windows フォーム デザイナを使用して変更できます。  
        ' コード エディタを使って変更しないでください。
        InitializeComponent()

        Me.Label1.Text = MainText

        ' The loop reads StrAns by question index, so StrAns needs at least as many entries as
        ' StrQes.
        ReDim StrAnswer(StrAns.Length - 1)

        For i As Long = 0 To StrQes.Length - 1

            Dim AnswerBox As New TextBox
            Dim QuestionLabel As New Label

            Me.Controls.Add(QuestionLabel)
            Me.Controls.Add(AnswerBox)

            QuestionLabel.Text = StrQes(i)
            StrAnswer(i) = StrAns(i)

            QuestionLabel.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

            QuestionLabel.Width = 607
            QuestionLabel.Height = 30
            QuestionLabel.Left = 43
            ' Each pair takes 60 pixels, with the box 30 below its label; for i = 2 the label top
            ' is 270 and the box top is 300.
            QuestionLabel.Top = 150 + 60 * i

            AnswerBox.Width = 607
            AnswerBox.Height = 30
            AnswerBox.Left = 43
            AnswerBox.Top = 180 + 60 * i

            If i = 0 Then
                ReDim TextArray(0)
            Else
                ' This grows the array by one, so the new last slot's index equals the old length.
                ReDim Preserve TextArray(TextArray.Length)
            End If

            TextArray(TextArray.Length - 1) = AnswerBox
        Next
    End Sub
    ''' <summary>
    ''' Places the label above the text box inside a new panel, both 367 wide.
    ''' </summary>
    Private Function GetNewPanel(ByRef T As TextBox, ByVal L As Label) As Panel

        Dim NewPanel As New Panel

        NewPanel.Controls.Add(L)
        NewPanel.Controls.Add(T)

        L.AutoSize = False
        L.Left = 10
        L.Top = 15
        L.Width = 367
        L.Height = 28
        T.Left = 13
        T.Top = 58
        T.Width = 367
        T.Height = 28

        L.Font = Me.Label1.Font
        T.Font = Me.Label1.Font
        L.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        Return NewPanel
    End Function

    Private Sub Saiten()

        ' Marks drawn this way are not stored, so a repaint of the form can erase them.
        Dim g As Graphics = Me.CreateGraphics
        ' The boxes move with the scroll position, so the marks are shifted by it too.
        g.TranslateTransform(Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y)

        For i As Long = 0 To StrAnswer.Length - 1
            If StrAnswer(i) = Me.TextArray(i).Text Then
                ' The 30-pixel circle sits left of the box, starting 7 pixels above it; for i = 1
                ' its top is 233.
                g.DrawEllipse(Pens.Red, 7, 173 + 60 * i, 30, 30)
            Else
                ' The two lines form a check mark, from (15, 190+60i) down to (20, 200+60i), then
                ' up to (35, 180+60i).
                g.DrawLine(Pens.Red, 15, 190 + 60 * i, 20, 170 + 60 * i + 30)
                g.DrawLine(Pens.Red, 20, 170 + 60 * i + 30, 35, 150 + 60 * i + 30)
            End If
        Next
        g.Dispose()
    End Sub

    Private Sub ファイルToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイルToolStripMenuItem.Click
        Saiten()
    End Sub

    Private Sub 終了EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了EToolStripMenuItem.Click
        If MsgBox("終了します。よろしいですか＊", MsgBoxStyle.YesNo, "太郎と花子の勉強会") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
End Class
