''' <summary>
''' Drives the program as a player does: scene files in the Data folder beside the exe, the main
''' window opened as My.Application opens it, and clicks, double-clicks and keys raised on its controls.
''' </summary>
Public Module Ui
    Public ReadOnly DataDir As String = IO.Path.Combine(Application.StartupPath, "Data")

    ''' <summary>A step; each choice is "text=target".</summary>
    Public Function Rec(ID As Long, Text As String, NextID As Long, ParamArray Choices() As String) As ClassShoriData.lShoriData
        Dim R As New ClassShoriData.lShoriData
        R.ID = ID
        R.Maintext = Text
        R.NextTextID = NextID
        R.SentakushinoKazu = Choices.Length
        For i As Integer = 0 To Choices.Length - 1
            R.Sentakushi(i) = Choices(i).Split("="c)(0)
            R.SentakuGotoSyoriNo(i) = CLng(Choices(i).Split("="c)(1))
        Next
        Return R
    End Function

    Public Function WriteScene(Name As String, ParamArray Records() As ClassShoriData.lShoriData) As String
        Dim Path As String = IO.Path.Combine(DataDir, Name)
        IO.File.WriteAllText(Path, String.Join(vbCrLf, Records.Select(Function(R) R.OutpuDataToCsvLine())))
        Return Path
    End Function

    Public Function Open(Optional SceneFile As String = "") As FormMain
        Dim F As New FormMain
        F.SampleFile = SceneFile
        F.Show()
        Return F
    End Function

    Public Function Choices(F As FormMain) As Label()
        Return F.PictureBoxMain.Controls.OfType(Of Label)().ToArray()
    End Function

    Private Sub Raise(Target As Object, Name As String, Args As EventArgs)
        GetType(Control).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    Public Sub Click(C As Control, Optional Button As MouseButtons = MouseButtons.Left)
        Raise(C, "OnClick", New MouseEventArgs(Button, 1, 0, 0, 0))
    End Sub

    Public Sub DoubleClick(C As Control)
        Raise(C, "OnDoubleClick", EventArgs.Empty)
    End Sub

    Public Sub Press(C As Control, Key As Keys)
        Raise(C, "OnKeyDown", New KeyEventArgs(Key))
    End Sub

    Public Function Field(Target As Object, Name As String) As Object
        Return Target.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target)
    End Function

    ''' <summary>What the call writes to standard output.</summary>
    Public Function Output(Action As Action) As String
        Dim Before As IO.TextWriter = Console.Out
        Dim Captured As New IO.StringWriter
        Console.SetOut(Captured)
        Try
            Action()
        Finally
            Console.SetOut(Before)
        End Try
        Return Captured.ToString()
    End Function
End Module

''' <summary>
''' Answers the modal dialogs raised meanwhile: each reply is the text of a MsgBox button, or what is
''' typed into an InputBox before its OK. Said keeps each message, with an InputBox's given text.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Said As New List(Of String)
    Private ReadOnly Replies As Queue(Of String)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Public Sub New(ParamArray Replies() As String)
        Me.Replies = New Queue(Of String)(Replies)
        Ticker.Start()
    End Sub

    Private Sub Answer() Handles Ticker.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form)().Where(Function(D) D.Modal).ToList()
            Dim Reply As String = If(Replies.Count > 0, Replies.Dequeue(), "OK")
            Dim Input As TextBox = F.Controls.OfType(Of TextBox)().FirstOrDefault()
            If Input Is Nothing Then
                Said.Add(CStr(Field(F, "msgbox_text")))
            Else
                Said.Add(F.Controls.OfType(Of Label)().First().Text & ": " & Input.Text)
                Input.Text = Reply
                Reply = "OK"
            End If
            F.Controls.OfType(Of Button)().First(Function(B) B.Text = Reply).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
