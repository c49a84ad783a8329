<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonNextText = New System.Windows.Forms.Button()
        Me.TextMainText = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBoxMain = New System.Windows.Forms.PictureBox()
        Me.LabelSelect = New System.Windows.Forms.Label()
        Me.ButtonLog = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.続きを開くLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ログLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ユーザー登録UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンスキーの入力LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.固有コードの作成CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ステップNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ステップ番号の表示SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.特定ステップへGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.目次へ戻るRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMainText = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBoxMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonNextText
        '
        Me.ButtonNextText.Location = New System.Drawing.Point(528, 558)
        Me.ButtonNextText.Name = "ButtonNextText"
        Me.ButtonNextText.Size = New System.Drawing.Size(103, 21)
        Me.ButtonNextText.TabIndex = 1
        Me.ButtonNextText.Text = ">"
        Me.ButtonNextText.UseVisualStyleBackColor = True
        '
        'TextMainText
        '
        Me.TextMainText.Font = New System.Drawing.Font("MS UI Gothic", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextMainText.Location = New System.Drawing.Point(41, 391)
        Me.TextMainText.Multiline = True
        Me.TextMainText.Name = "TextMainText"
        Me.TextMainText.Size = New System.Drawing.Size(700, 161)
        Me.TextMainText.TabIndex = 5
        Me.TextMainText.TabStop = False
        Me.TextMainText.Text = "m"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.TextBox37)
        Me.Panel1.Controls.Add(Me.TextBox36)
        Me.Panel1.Controls.Add(Me.TextBox34)
        Me.Panel1.Controls.Add(Me.TextBox33)
        Me.Panel1.Controls.Add(Me.TextBox35)
        Me.Panel1.Controls.Add(Me.TextBox29)
        Me.Panel1.Controls.Add(Me.TextBox32)
        Me.Panel1.Controls.Add(Me.TextBox30)
        Me.Panel1.Controls.Add(Me.TextBox31)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.VScrollBar1)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.TextBox19)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextBox18)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox17)
        Me.Panel1.Controls.Add(Me.TextBox16)
        Me.Panel1.Controls.Add(Me.TextBox15)
        Me.Panel1.Controls.Add(Me.TextBox28)
        Me.Panel1.Controls.Add(Me.TextBox27)
        Me.Panel1.Controls.Add(Me.TextBox23)
        Me.Panel1.Controls.Add(Me.TextBox26)
        Me.Panel1.Controls.Add(Me.TextBox25)
        Me.Panel1.Controls.Add(Me.TextBox22)
        Me.Panel1.Controls.Add(Me.TextBox21)
        Me.Panel1.Controls.Add(Me.TextBox24)
        Me.Panel1.Controls.Add(Me.TextBox14)
        Me.Panel1.Controls.Add(Me.TextBox20)
        Me.Panel1.Controls.Add(Me.TextBox13)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.TextBox11)
        Me.Panel1.Controls.Add(Me.TextBox10)
        Me.Panel1.Controls.Add(Me.TextBox9)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Location = New System.Drawing.Point(764, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 622)
        Me.Panel1.TabIndex = 6
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(355, 357)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(22, 12)
        Me.Label41.TabIndex = 21
        Me.Label41.Text = "left"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(355, 232)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 12)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "left"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(355, 101)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(22, 12)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "left"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(355, 319)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 12)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Top"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(355, 194)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(24, 12)
        Me.Label37.TabIndex = 22
        Me.Label37.Text = "Top"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(355, 63)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 12)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "Top"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(355, 278)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(66, 12)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "CaraGazou5"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(355, 153)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(66, 12)
        Me.Label36.TabIndex = 23
        Me.Label36.Text = "CaraGazou4"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(355, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(66, 12)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "CaraGazou3"
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(347, 371)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(78, 19)
        Me.TextBox37.TabIndex = 19
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(347, 332)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(78, 19)
        Me.TextBox36.TabIndex = 18
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(347, 246)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(78, 19)
        Me.TextBox34.TabIndex = 19
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(347, 207)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(78, 19)
        Me.TextBox33.TabIndex = 18
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(347, 297)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(78, 19)
        Me.TextBox35.TabIndex = 20
        '
        'TextBox29
        '
        Me.TextBox29.Location = New System.Drawing.Point(348, 41)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(78, 19)
        Me.TextBox29.TabIndex = 19
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(347, 172)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(78, 19)
        Me.TextBox32.TabIndex = 20
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(350, 76)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(78, 19)
        Me.TextBox30.TabIndex = 18
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(347, 114)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(78, 19)
        Me.TextBox31.TabIndex = 20
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(259, 446)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(89, 19)
        Me.Button10.TabIndex = 17
        Me.Button10.Text = "解析"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(33, 603)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(334, 12)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = "csvファイルのみ変えたら「保存」→次回起動までに「結合ファイル作成」"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(33, 585)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(314, 12)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "csvファイル以外のファイルを変えたら「保存」→「結合ファイル作成」"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(46, 540)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(317, 12)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "csvファイルのみtempfileからDatafolderへコピーし上書きします。↑"
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button9.Location = New System.Drawing.Point(8, 555)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(355, 27)
        Me.Button9.TabIndex = 15
        Me.Button9.Text = "Dataフォルダから全て結合ファイルへ(結合ファイル作成)。結合ファイルから再表示します。"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(259, 417)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 19)
        Me.Button8.TabIndex = 14
        Me.Button8.Text = "全部更新ロジック"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(30, 360)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(25, 21)
        Me.Button7.TabIndex = 13
        Me.Button7.Text = "?"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(8, 19)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 439)
        Me.VScrollBar1.TabIndex = 12
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(29, 486)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(88, 44)
        Me.Button4.TabIndex = 11
        Me.Button4.TabStop = False
        Me.Button4.Text = "ここに記述式埋め込む"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(273, 465)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 22)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Reroad"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(123, 487)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(118, 43)
        Me.Button3.TabIndex = 8
        Me.Button3.TabStop = False
        Me.Button3.Text = "新しい処理"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(247, 487)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(118, 42)
        Me.Button2.TabIndex = 8
        Me.Button2.TabStop = False
        Me.Button2.Text = "保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 464)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 12)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "NextID"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(27, 439)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "datafileleft"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(27, 414)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "datafiletop"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(27, 389)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "ismusictextbefore"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(160, 462)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(78, 19)
        Me.TextBox19.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(27, 354)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "ishaikeitextbeforeこれは"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(27, 342)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "musicfile"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(28, 369)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(126, 12)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "fileLock(ID=0のときのみ）"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(272, 374)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 12)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "DataTitle"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(272, 327)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 12)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "DataFileName"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(272, 274)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "CaraWaveFile"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(272, 232)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "left"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(272, 101)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(22, 12)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "left"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(272, 194)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 12)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Top"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(272, 63)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Top"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(272, 153)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "CaraGazou2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(272, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "CaraGazou1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 321)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "haikeifile"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(27, 296)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 12)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "sentakugotoshorino5"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(27, 268)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(110, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "sentakugotoshorino4"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(27, 246)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(110, 12)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "sentakugotoshorino3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "sentakugotoshorino2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(27, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "sentakugotoshorino1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(27, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "sentakushi5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "sentakushi4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "sentakushi3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "sentakushi2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "sentakushi1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sentakusinokazu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ID"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(160, 439)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(78, 19)
        Me.TextBox18.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(160, 15)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(78, 19)
        Me.TextBox1.TabIndex = 1
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(160, 417)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(78, 19)
        Me.TextBox17.TabIndex = 1
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(160, 392)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(78, 19)
        Me.TextBox16.TabIndex = 1
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(160, 367)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(78, 19)
        Me.TextBox15.TabIndex = 1
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(264, 389)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(78, 19)
        Me.TextBox28.TabIndex = 1
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(264, 342)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(78, 19)
        Me.TextBox27.TabIndex = 1
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(264, 293)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(78, 19)
        Me.TextBox23.TabIndex = 1
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(264, 246)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(78, 19)
        Me.TextBox26.TabIndex = 1
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(264, 207)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(78, 19)
        Me.TextBox25.TabIndex = 1
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(264, 115)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(78, 19)
        Me.TextBox22.TabIndex = 1
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(264, 76)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(78, 19)
        Me.TextBox21.TabIndex = 1
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(264, 172)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(78, 19)
        Me.TextBox24.TabIndex = 1
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(160, 342)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(78, 19)
        Me.TextBox14.TabIndex = 1
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(264, 41)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(78, 19)
        Me.TextBox20.TabIndex = 1
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(160, 317)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(78, 19)
        Me.TextBox13.TabIndex = 1
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(160, 292)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(78, 19)
        Me.TextBox12.TabIndex = 1
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(160, 267)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(78, 19)
        Me.TextBox11.TabIndex = 1
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(160, 242)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(78, 19)
        Me.TextBox10.TabIndex = 1
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(160, 217)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(78, 19)
        Me.TextBox9.TabIndex = 1
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(160, 192)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(78, 19)
        Me.TextBox8.TabIndex = 1
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(160, 167)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(78, 19)
        Me.TextBox7.TabIndex = 1
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(160, 142)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(78, 19)
        Me.TextBox6.TabIndex = 1
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(160, 117)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(78, 19)
        Me.TextBox5.TabIndex = 1
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(160, 92)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(78, 19)
        Me.TextBox4.TabIndex = 1
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(160, 68)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(78, 19)
        Me.TextBox3.TabIndex = 1
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(160, 36)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(78, 19)
        Me.TextBox2.TabIndex = 1
        '
        'PictureBoxMain
        '
        Me.PictureBoxMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxMain.Location = New System.Drawing.Point(41, 22)
        Me.PictureBoxMain.Name = "PictureBoxMain"
        Me.PictureBoxMain.Size = New System.Drawing.Size(700, 350)
        Me.PictureBoxMain.TabIndex = 9
        Me.PictureBoxMain.TabStop = False
        '
        'LabelSelect
        '
        Me.LabelSelect.AutoSize = True
        Me.LabelSelect.BackColor = System.Drawing.Color.Transparent
        Me.LabelSelect.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSelect.ForeColor = System.Drawing.Color.SaddleBrown
        Me.LabelSelect.Location = New System.Drawing.Point(63, 34)
        Me.LabelSelect.Name = "LabelSelect"
        Me.LabelSelect.Size = New System.Drawing.Size(76, 19)
        Me.LabelSelect.TabIndex = 10
        Me.LabelSelect.Text = "選択肢1"
        Me.LabelSelect.Visible = False
        '
        'ButtonLog
        '
        Me.ButtonLog.Location = New System.Drawing.Point(651, 545)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(80, 21)
        Me.ButtonLog.TabIndex = 11
        Me.ButtonLog.Text = "log"
        Me.ButtonLog.UseVisualStyleBackColor = True
        Me.ButtonLog.Visible = False
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(651, 531)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(80, 21)
        Me.ButtonSave.TabIndex = 11
        Me.ButtonSave.Text = "IDSave"
        Me.ButtonSave.UseVisualStyleBackColor = True
        Me.ButtonSave.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1204, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存SToolStripMenuItem, Me.続きを開くLToolStripMenuItem, Me.ログLToolStripMenuItem, Me.ユーザー登録UToolStripMenuItem, Me.ステップNToolStripMenuItem, Me.目次へ戻るRToolStripMenuItem, Me.終了CToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        '保存SToolStripMenuItem
        '
        Me.保存SToolStripMenuItem.Name = "保存SToolStripMenuItem"
        Me.保存SToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.保存SToolStripMenuItem.Text = "保存(&S)"
        '
        '続きを開くLToolStripMenuItem
        '
        Me.続きを開くLToolStripMenuItem.Name = "続きを開くLToolStripMenuItem"
        Me.続きを開くLToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.続きを開くLToolStripMenuItem.Text = "続きを開く(&O)"
        '
        'ログLToolStripMenuItem
        '
        Me.ログLToolStripMenuItem.Name = "ログLToolStripMenuItem"
        Me.ログLToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ログLToolStripMenuItem.Text = "ログ(&L)"
        '
        'ユーザー登録UToolStripMenuItem
        '
        Me.ユーザー登録UToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ライセンスキーの入力LToolStripMenuItem, Me.固有コードの作成CToolStripMenuItem})
        Me.ユーザー登録UToolStripMenuItem.Enabled = False
        Me.ユーザー登録UToolStripMenuItem.Name = "ユーザー登録UToolStripMenuItem"
        Me.ユーザー登録UToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ユーザー登録UToolStripMenuItem.Text = "ユーザー登録(&U)"
        Me.ユーザー登録UToolStripMenuItem.Visible = False
        '
        'ライセンスキーの入力LToolStripMenuItem
        '
        Me.ライセンスキーの入力LToolStripMenuItem.Name = "ライセンスキーの入力LToolStripMenuItem"
        Me.ライセンスキーの入力LToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ライセンスキーの入力LToolStripMenuItem.Text = "ライセンスキーの入力(&L)"
        '
        '固有コードの作成CToolStripMenuItem
        '
        Me.固有コードの作成CToolStripMenuItem.Name = "固有コードの作成CToolStripMenuItem"
        Me.固有コードの作成CToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.固有コードの作成CToolStripMenuItem.Text = "固有コードの作成(&C)"
        '
        'ステップNToolStripMenuItem
        '
        Me.ステップNToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ステップ番号の表示SToolStripMenuItem, Me.特定ステップへGToolStripMenuItem})
        Me.ステップNToolStripMenuItem.Name = "ステップNToolStripMenuItem"
        Me.ステップNToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ステップNToolStripMenuItem.Text = "ステップ(&N)"
        '
        'ステップ番号の表示SToolStripMenuItem
        '
        Me.ステップ番号の表示SToolStripMenuItem.Name = "ステップ番号の表示SToolStripMenuItem"
        Me.ステップ番号の表示SToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ステップ番号の表示SToolStripMenuItem.Text = "ステップ番号の表示(&S)"
        '
        '特定ステップへGToolStripMenuItem
        '
        Me.特定ステップへGToolStripMenuItem.Name = "特定ステップへGToolStripMenuItem"
        Me.特定ステップへGToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.特定ステップへGToolStripMenuItem.Text = "特定ステップへ(&G)"
        '
        '目次へ戻るRToolStripMenuItem
        '
        Me.目次へ戻るRToolStripMenuItem.Name = "目次へ戻るRToolStripMenuItem"
        Me.目次へ戻るRToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.目次へ戻るRToolStripMenuItem.Text = "目次へ戻る(&R)"
        '
        '終了CToolStripMenuItem
        '
        Me.終了CToolStripMenuItem.Name = "終了CToolStripMenuItem"
        Me.終了CToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.終了CToolStripMenuItem.Text = "終了(&C)"
        '
        'LabelMainText
        '
        Me.LabelMainText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelMainText.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMainText.Location = New System.Drawing.Point(67, 375)
        Me.LabelMainText.Name = "LabelMainText"
        Me.LabelMainText.Size = New System.Drawing.Size(289, 123)
        Me.LabelMainText.TabIndex = 13
        Me.LabelMainText.Text = "LabelMainText"
        Me.LabelMainText.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(41, 559)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(185, 28)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "ライセンスキーの作成"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(232, 558)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(185, 28)
        Me.Button6.TabIndex = 14
        Me.Button6.Text = "ライセンスレジストリを削除"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(686, 567)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(45, 37)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1204, 654)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LabelMainText)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonLog)
        Me.Controls.Add(Me.LabelSelect)
        Me.Controls.Add(Me.PictureBoxMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextMainText)
        Me.Controls.Add(Me.ButtonNextText)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.Text = "太郎と花子の勉強会"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBoxMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonNextText As System.Windows.Forms.Button
    Friend WithEvents TextMainText As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxMain As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSelect As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 続きを開くLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ログLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelMainText As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ユーザー登録UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ライセンスキーの入力LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 固有コードの作成CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ステップNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ステップ番号の表示SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 特定ステップへGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 目次へ戻るRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox

End Class
