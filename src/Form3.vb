''' <summary>
''' Lets the user view and edit up to nineteen string slots of an lShoriData object. The constructor
''' stores the passed object in S and fills the text boxes from it. Button1 copies the boxes back
''' into S and closes the form. Closing any other way leaves S unchanged. Boxes 1–15 map to slots
''' 1–15, and boxes 16–19 map to slots 17–20, so slot 16 is never shown or written.
''' </summary>
Public Class Form3
    Public S As ClassShoriData.lShoriData

    Public Sub New(ByRef Ss As ClassShoriData.lShoriData)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        S = Ss
        ' S must be assigned first, because InputDataToText reads every slot through it.
        InputDataToText()
    End Sub

    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub InputDataToText()

        TextBox1.Text = S.YobiStr(1)
        TextBox2.Text = S.YobiStr(2)
        TextBox3.Text = S.YobiStr(3)
        TextBox4.Text = S.YobiStr(4)
        TextBox5.Text = S.YobiStr(5)
        TextBox6.Text = S.YobiStr(6)
        TextBox7.Text = S.YobiStr(7)
        TextBox8.Text = S.YobiStr(8)
        TextBox9.Text = S.YobiStr(9)
        TextBox10.Text = S.YobiStr(10)
        TextBox11.Text = S.YobiStr(11)
        TextBox12.Text = S.YobiStr(12)
        TextBox13.Text = S.YobiStr(13)
        TextBox14.Text = S.YobiStr(14)
        TextBox15.Text = S.YobiStr(15)

        ' The index jumps from 15 to 17 here, so TextBox16 shows slot 17, not slot 16.
        TextBox16.Text = S.YobiStr(17)
        TextBox17.Text = S.YobiStr(18)
        TextBox18.Text = S.YobiStr(19)
        TextBox19.Text = S.YobiStr(20)

    End Sub
    ''' <summary>
    ''' This must use exactly the same box-to-slot pairs as InputDataToText, or edits would land in
    ''' the wrong slots.
    ''' </summary>
    Private Sub InputDataToMemory()

        S.YobiStr(1) = TextBox1.Text
        S.YobiStr(2) = TextBox2.Text
        S.YobiStr(3) = TextBox3.Text
        S.YobiStr(4) = TextBox4.Text
        S.YobiStr(5) = TextBox5.Text
        S.YobiStr(6) = TextBox6.Text
        S.YobiStr(7) = TextBox7.Text
        S.YobiStr(8) = TextBox8.Text
        S.YobiStr(9) = TextBox9.Text
        S.YobiStr(10) = TextBox10.Text
        S.YobiStr(11) = TextBox11.Text
        S.YobiStr(12) = TextBox12.Text
        S.YobiStr(13) = TextBox13.Text
        S.YobiStr(14) = TextBox14.Text
        S.YobiStr(15) = TextBox15.Text

        S.YobiStr(17) = TextBox16.Text
        S.YobiStr(18) = TextBox17.Text
        S.YobiStr(19) = TextBox18.Text
        S.YobiStr(20) = TextBox19.Text


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        ' Saving happens before Close, so the edits are already in S when the form goes away.
        InputDataToMemory()
        Me.Close()
    End Sub
End Class
