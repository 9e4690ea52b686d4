Partial Class DrawingForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrawingForm))
        Me.MainTabControl = New System.Windows.Forms.TabControl
        Me.TabPageOne = New System.Windows.Forms.TabPage
        Me.LabelOne = New System.Windows.Forms.Label
        Me.LabelTwo = New System.Windows.Forms.Label
        Me.CheckBoxOne = New System.Windows.Forms.CheckBox
        Me.GroupBoxOne = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBoxTwo = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBoxThree = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBoxFour = New System.Windows.Forms.GroupBox
        Me.LabelThree = New System.Windows.Forms.Label
        Me.CheckBoxTwo = New System.Windows.Forms.CheckBox
        Me.ButtonOne = New System.Windows.Forms.Button
        Me.ButtonTwo = New System.Windows.Forms.Button
        Me.ButtonThree = New System.Windows.Forms.Button
        Me.ButtonFour = New System.Windows.Forms.Button
        Me.PrimaryListBox = New System.Windows.Forms.ListBox
        Me.SecondaryListBox = New System.Windows.Forms.ListBox
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox
        Me.TabPageTwo = New System.Windows.Forms.TabPage
        Me.ButtonFive = New System.Windows.Forms.Button
        Me.ButtonSix = New System.Windows.Forms.Button
        Me.ButtonSeven = New System.Windows.Forms.Button
        Me.ButtonEight = New System.Windows.Forms.Button
        Me.ButtonNine = New System.Windows.Forms.Button
        Me.LabelTen = New System.Windows.Forms.Label
        Me.TextBoxOne = New System.Windows.Forms.TextBox
        Me.TextBoxTwo = New System.Windows.Forms.TextBox
        Me.TextBoxThree = New System.Windows.Forms.TextBox
        Me.TextBoxFour = New System.Windows.Forms.TextBox
        Me.TextBoxFive = New System.Windows.Forms.TextBox
        Me.LabelFive = New System.Windows.Forms.Label
        Me.LabelSix = New System.Windows.Forms.Label
        Me.LabelSeven = New System.Windows.Forms.Label
        Me.LabelEight = New System.Windows.Forms.Label
        Me.ThirdListBox = New System.Windows.Forms.ListBox
        Me.LabelFour = New System.Windows.Forms.Label
        Me.TabPageThree = New System.Windows.Forms.TabPage
        Me.ButtonTwentyTwo = New System.Windows.Forms.Button
        Me.ButtonTen = New System.Windows.Forms.Button
        Me.ButtonEleven = New System.Windows.Forms.Button
        Me.ButtonTwelve = New System.Windows.Forms.Button
        Me.ButtonThirteen = New System.Windows.Forms.Button
        Me.LabelEleven = New System.Windows.Forms.Label
        Me.LabelTwelve = New System.Windows.Forms.Label
        Me.FifthListBox = New System.Windows.Forms.ListBox
        Me.TabPageFour = New System.Windows.Forms.TabPage
        Me.LastPictureBox = New System.Windows.Forms.PictureBox
        Me.GroupBoxSeven = New System.Windows.Forms.GroupBox
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.GroupBoxEight = New System.Windows.Forms.GroupBox
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.GroupBoxNine = New System.Windows.Forms.GroupBox
        Me.ButtonTwentyThree = New System.Windows.Forms.Button
        Me.ButtonTwentyFour = New System.Windows.Forms.Button
        Me.GroupBoxTen = New System.Windows.Forms.GroupBox
        Me.ButtonEighteen = New System.Windows.Forms.Button
        Me.ButtonNineteen = New System.Windows.Forms.Button
        Me.GroupBoxEleven = New System.Windows.Forms.GroupBox
        Me.ButtonTwenty = New System.Windows.Forms.Button
        Me.ButtonTwentyOne = New System.Windows.Forms.Button
        Me.GroupBoxFive = New System.Windows.Forms.GroupBox
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.GroupBoxSix = New System.Windows.Forms.GroupBox
        Me.ButtonFourteen = New System.Windows.Forms.Button
        Me.ButtonFifteen = New System.Windows.Forms.Button
        Me.TabPageFive = New System.Windows.Forms.TabPage
        Me.LabelNine = New System.Windows.Forms.Label
        Me.FourthListBox = New System.Windows.Forms.ListBox
        Me.TabPageSix = New System.Windows.Forms.TabPage
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.ButtonSixteen = New System.Windows.Forms.Button
        Me.ButtonSeventeen = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.MainTabControl.SuspendLayout()
        Me.TabPageOne.SuspendLayout()
        Me.GroupBoxOne.SuspendLayout()
        Me.GroupBoxTwo.SuspendLayout()
        Me.GroupBoxThree.SuspendLayout()
        Me.GroupBoxFour.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageTwo.SuspendLayout()
        Me.TabPageThree.SuspendLayout()
        Me.TabPageFour.SuspendLayout()
        CType(Me.LastPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSeven.SuspendLayout()
        Me.GroupBoxEight.SuspendLayout()
        Me.GroupBoxNine.SuspendLayout()
        Me.GroupBoxTen.SuspendLayout()
        Me.GroupBoxEleven.SuspendLayout()
        Me.GroupBoxFive.SuspendLayout()
        Me.GroupBoxSix.SuspendLayout()
        Me.TabPageFive.SuspendLayout()
        Me.TabPageSix.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.TabPageOne)
        Me.MainTabControl.Controls.Add(Me.TabPageTwo)
        Me.MainTabControl.Controls.Add(Me.TabPageThree)
        Me.MainTabControl.Controls.Add(Me.TabPageFour)
        Me.MainTabControl.Controls.Add(Me.TabPageFive)
        Me.MainTabControl.Controls.Add(Me.TabPageSix)
        Me.MainTabControl.Location = New System.Drawing.Point(12, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(403, 289)
        Me.MainTabControl.TabIndex = 0
        '
        'TabPageOne
        '
        Me.TabPageOne.Controls.Add(Me.LabelOne)
        Me.TabPageOne.Controls.Add(Me.LabelTwo)
        Me.TabPageOne.Controls.Add(Me.CheckBoxOne)
        Me.TabPageOne.Controls.Add(Me.GroupBoxOne)
        Me.TabPageOne.Controls.Add(Me.GroupBoxTwo)
        Me.TabPageOne.Controls.Add(Me.GroupBoxThree)
        Me.TabPageOne.Controls.Add(Me.GroupBoxFour)
        Me.TabPageOne.Controls.Add(Me.ButtonOne)
        Me.TabPageOne.Controls.Add(Me.ButtonTwo)
        Me.TabPageOne.Controls.Add(Me.ButtonThree)
        Me.TabPageOne.Controls.Add(Me.ButtonFour)
        Me.TabPageOne.Controls.Add(Me.PrimaryListBox)
        Me.TabPageOne.Controls.Add(Me.SecondaryListBox)
        Me.TabPageOne.Controls.Add(Me.PreviewPictureBox)
        Me.TabPageOne.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOne.Name = "TabPage1"
        Me.TabPageOne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOne.Size = New System.Drawing.Size(395, 263)
        Me.TabPageOne.TabIndex = 0
        Me.TabPageOne.Text = "配　置"
        Me.TabPageOne.UseVisualStyleBackColor = True
        '
        'LabelOne
        '
        Me.LabelOne.AutoSize = True
        Me.LabelOne.BackColor = System.Drawing.SystemColors.Control
        Me.LabelOne.Location = New System.Drawing.Point(162, 155)
        Me.LabelOne.Name = "Label3"
        Me.LabelOne.Size = New System.Drawing.Size(38, 12)
        Me.LabelOne.TabIndex = 13
        Me.LabelOne.Text = "Label3"
        '
        'LabelTwo
        '
        Me.LabelTwo.Location = New System.Drawing.Point(310, 211)
        Me.LabelTwo.Name = "Label1"
        Me.LabelTwo.Size = New System.Drawing.Size(77, 18)
        Me.LabelTwo.TabIndex = 12
        Me.LabelTwo.Text = "Label1"
        Me.LabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBoxOne
        '
        Me.CheckBoxOne.AutoSize = True
        Me.CheckBoxOne.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxOne.Location = New System.Drawing.Point(7, 183)
        Me.CheckBoxOne.Name = "CheckBox2"
        Me.CheckBoxOne.Size = New System.Drawing.Size(147, 16)
        Me.CheckBoxOne.TabIndex = 11
        Me.CheckBoxOne.Text = "jwwの『線属性』で作図"
        Me.CheckBoxOne.UseVisualStyleBackColor = True
        '
        'GroupBoxOne
        '
        Me.GroupBoxOne.Controls.Add(Me.Label6)
        Me.GroupBoxOne.Controls.Add(Me.Label5)
        Me.GroupBoxOne.Controls.Add(Me.ComboBox2)
        Me.GroupBoxOne.Controls.Add(Me.ComboBox1)
        Me.GroupBoxOne.Location = New System.Drawing.Point(65, 207)
        Me.GroupBoxOne.Name = "GroupBox4"
        Me.GroupBoxOne.Size = New System.Drawing.Size(96, 54)
        Me.GroupBoxOne.TabIndex = 10
        Me.GroupBoxOne.TabStop = False
        Me.GroupBoxOne.Text = "線の種類"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "線種"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "線色"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(55, 29)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(31, 20)
        Me.ComboBox2.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(10, 29)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(33, 20)
        Me.ComboBox1.TabIndex = 2
        '
        'GroupBoxTwo
        '
        Me.GroupBoxTwo.Controls.Add(Me.RadioButton4)
        Me.GroupBoxTwo.Controls.Add(Me.RadioButton3)
        Me.GroupBoxTwo.Location = New System.Drawing.Point(232, 172)
        Me.GroupBoxTwo.Name = "GroupBox3"
        Me.GroupBoxTwo.Size = New System.Drawing.Size(59, 54)
        Me.GroupBoxTwo.TabIndex = 9
        Me.GroupBoxTwo.TabStop = False
        Me.GroupBoxTwo.Text = "左右"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 35)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "反転"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "通常"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBoxThree
        '
        Me.GroupBoxThree.Controls.Add(Me.RadioButton2)
        Me.GroupBoxThree.Controls.Add(Me.RadioButton1)
        Me.GroupBoxThree.Location = New System.Drawing.Point(167, 172)
        Me.GroupBoxThree.Name = "GroupBox2"
        Me.GroupBoxThree.Size = New System.Drawing.Size(59, 54)
        Me.GroupBoxThree.TabIndex = 8
        Me.GroupBoxThree.TabStop = False
        Me.GroupBoxThree.Text = "上下"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 35)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "反転"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 17)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "通常"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBoxFour
        '
        Me.GroupBoxFour.Controls.Add(Me.LabelThree)
        Me.GroupBoxFour.Controls.Add(Me.CheckBoxTwo)
        Me.GroupBoxFour.Location = New System.Drawing.Point(6, 207)
        Me.GroupBoxFour.Name = "GroupBox1"
        Me.GroupBoxFour.Size = New System.Drawing.Size(53, 54)
        Me.GroupBoxFour.TabIndex = 7
        Me.GroupBoxFour.TabStop = False
        Me.GroupBoxFour.Text = "ｾﾝﾀｰ"
        '
        'LabelThree
        '
        Me.LabelThree.AutoSize = True
        Me.LabelThree.Location = New System.Drawing.Point(9, 17)
        Me.LabelThree.Name = "Label4"
        Me.LabelThree.Size = New System.Drawing.Size(29, 12)
        Me.LabelThree.TabIndex = 1
        Me.LabelThree.Text = "有無"
        '
        'CheckBoxTwo
        '
        Me.CheckBoxTwo.AutoSize = True
        Me.CheckBoxTwo.Location = New System.Drawing.Point(8, 32)
        Me.CheckBoxTwo.Name = "CheckBox1"
        Me.CheckBoxTwo.Size = New System.Drawing.Size(36, 16)
        Me.CheckBoxTwo.TabIndex = 0
        Me.CheckBoxTwo.Text = "有"
        Me.CheckBoxTwo.UseVisualStyleBackColor = True
        '
        'ButtonOne
        '
        Me.ButtonOne.Location = New System.Drawing.Point(65, 159)
        Me.ButtonOne.Name = "Button4"
        Me.ButtonOne.Size = New System.Drawing.Size(43, 19)
        Me.ButtonOne.TabIndex = 6
        Me.ButtonOne.Text = "→"
        Me.ButtonOne.UseVisualStyleBackColor = True
        '
        'ButtonTwo
        '
        Me.ButtonTwo.Location = New System.Drawing.Point(9, 159)
        Me.ButtonTwo.Name = "Button3"
        Me.ButtonTwo.Size = New System.Drawing.Size(43, 19)
        Me.ButtonTwo.TabIndex = 5
        Me.ButtonTwo.Text = "↓"
        Me.ButtonTwo.UseVisualStyleBackColor = True
        '
        'ButtonThree
        '
        Me.ButtonThree.Location = New System.Drawing.Point(167, 231)
        Me.ButtonThree.Name = "Button2"
        Me.ButtonThree.Size = New System.Drawing.Size(124, 28)
        Me.ButtonThree.TabIndex = 4
        Me.ButtonThree.Text = "jwwに型鋼配置"
        Me.ButtonThree.UseVisualStyleBackColor = True
        '
        'ButtonFour
        '
        Me.ButtonFour.Location = New System.Drawing.Point(297, 232)
        Me.ButtonFour.Name = "Button1"
        Me.ButtonFour.Size = New System.Drawing.Size(92, 27)
        Me.ButtonFour.TabIndex = 3
        Me.ButtonFour.Text = "配置せずに終了"
        Me.ButtonFour.UseVisualStyleBackColor = True
        '
        'PrimaryListBox
        '
        Me.PrimaryListBox.FormattingEnabled = True
        Me.PrimaryListBox.ItemHeight = 12
        Me.PrimaryListBox.Location = New System.Drawing.Point(162, 6)
        Me.PrimaryListBox.Name = "ListBox2"
        Me.PrimaryListBox.Size = New System.Drawing.Size(144, 148)
        Me.PrimaryListBox.TabIndex = 2
        '
        'SecondaryListBox
        '
        Me.SecondaryListBox.FormattingEnabled = True
        Me.SecondaryListBox.ItemHeight = 12
        Me.SecondaryListBox.Location = New System.Drawing.Point(312, 6)
        Me.SecondaryListBox.Name = "ListBox1"
        Me.SecondaryListBox.Size = New System.Drawing.Size(77, 196)
        Me.SecondaryListBox.TabIndex = 1
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPictureBox.Location = New System.Drawing.Point(6, 6)
        Me.PreviewPictureBox.Name = "PictureBox1"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(150, 150)
        Me.PreviewPictureBox.TabIndex = 0
        Me.PreviewPictureBox.TabStop = False
        '
        'TabPageTwo
        '
        Me.TabPageTwo.Controls.Add(Me.ButtonFive)
        Me.TabPageTwo.Controls.Add(Me.ButtonSix)
        Me.TabPageTwo.Controls.Add(Me.ButtonSeven)
        Me.TabPageTwo.Controls.Add(Me.ButtonEight)
        Me.TabPageTwo.Controls.Add(Me.ButtonNine)
        Me.TabPageTwo.Controls.Add(Me.LabelTen)
        Me.TabPageTwo.Controls.Add(Me.TextBoxOne)
        Me.TabPageTwo.Controls.Add(Me.TextBoxTwo)
        Me.TabPageTwo.Controls.Add(Me.TextBoxThree)
        Me.TabPageTwo.Controls.Add(Me.TextBoxFour)
        Me.TabPageTwo.Controls.Add(Me.TextBoxFive)
        Me.TabPageTwo.Controls.Add(Me.LabelFive)
        Me.TabPageTwo.Controls.Add(Me.LabelSix)
        Me.TabPageTwo.Controls.Add(Me.LabelSeven)
        Me.TabPageTwo.Controls.Add(Me.LabelEight)
        Me.TabPageTwo.Controls.Add(Me.ThirdListBox)
        Me.TabPageTwo.Controls.Add(Me.LabelFour)
        Me.TabPageTwo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTwo.Name = "TabPage2"
        Me.TabPageTwo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTwo.Size = New System.Drawing.Size(395, 263)
        Me.TabPageTwo.TabIndex = 1
        Me.TabPageTwo.Text = "ＢHの管理"
        Me.TabPageTwo.UseVisualStyleBackColor = True
        '
        'ButtonFive
        '
        Me.ButtonFive.Location = New System.Drawing.Point(321, 218)
        Me.ButtonFive.Name = "Button11"
        Me.ButtonFive.Size = New System.Drawing.Size(50, 29)
        Me.ButtonFive.TabIndex = 21
        Me.ButtonFive.Text = "削除"
        Me.ButtonFive.UseVisualStyleBackColor = True
        '
        'ButtonSix
        '
        Me.ButtonSix.Location = New System.Drawing.Point(265, 218)
        Me.ButtonSix.Name = "Button10"
        Me.ButtonSix.Size = New System.Drawing.Size(50, 29)
        Me.ButtonSix.TabIndex = 20
        Me.ButtonSix.Text = "追加"
        Me.ButtonSix.UseVisualStyleBackColor = True
        '
        'ButtonSeven
        '
        Me.ButtonSeven.Location = New System.Drawing.Point(211, 218)
        Me.ButtonSeven.Name = "Button9"
        Me.ButtonSeven.Size = New System.Drawing.Size(50, 29)
        Me.ButtonSeven.TabIndex = 19
        Me.ButtonSeven.Text = "変更"
        Me.ButtonSeven.UseVisualStyleBackColor = True
        '
        'ButtonEight
        '
        Me.ButtonEight.Location = New System.Drawing.Point(321, 183)
        Me.ButtonEight.Name = "Button8"
        Me.ButtonEight.Size = New System.Drawing.Size(50, 29)
        Me.ButtonEight.TabIndex = 18
        Me.ButtonEight.Text = "クリア"
        Me.ButtonEight.UseVisualStyleBackColor = True
        '
        'ButtonNine
        '
        Me.ButtonNine.Location = New System.Drawing.Point(211, 183)
        Me.ButtonNine.Name = "Button7"
        Me.ButtonNine.Size = New System.Drawing.Size(104, 29)
        Me.ButtonNine.TabIndex = 17
        Me.ButtonNine.Text = "ﾃﾞｰﾀの読出し"
        Me.ButtonNine.UseVisualStyleBackColor = True
        '
        'LabelTen
        '
        Me.LabelTen.Location = New System.Drawing.Point(212, 155)
        Me.LabelTen.Name = "Label12"
        Me.LabelTen.Size = New System.Drawing.Size(159, 14)
        Me.LabelTen.TabIndex = 14
        Me.LabelTen.Text = "Label12"
        '
        'TextBoxOne
        '
        Me.TextBoxOne.Location = New System.Drawing.Point(297, 119)
        Me.TextBoxOne.Name = "TextBox5"
        Me.TextBoxOne.Size = New System.Drawing.Size(74, 19)
        Me.TextBoxOne.TabIndex = 13
        '
        'TextBoxTwo
        '
        Me.TextBoxTwo.Location = New System.Drawing.Point(297, 94)
        Me.TextBoxTwo.Name = "TextBox4"
        Me.TextBoxTwo.Size = New System.Drawing.Size(74, 19)
        Me.TextBoxTwo.TabIndex = 12
        '
        'TextBoxThree
        '
        Me.TextBoxThree.Location = New System.Drawing.Point(297, 69)
        Me.TextBoxThree.Name = "TextBox3"
        Me.TextBoxThree.Size = New System.Drawing.Size(74, 19)
        Me.TextBoxThree.TabIndex = 11
        '
        'TextBoxFour
        '
        Me.TextBoxFour.Location = New System.Drawing.Point(297, 44)
        Me.TextBoxFour.Name = "TextBox2"
        Me.TextBoxFour.Size = New System.Drawing.Size(74, 19)
        Me.TextBoxFour.TabIndex = 10
        '
        'TextBoxFive
        '
        Me.TextBoxFive.Location = New System.Drawing.Point(297, 19)
        Me.TextBoxFive.Name = "TextBox1"
        Me.TextBoxFive.Size = New System.Drawing.Size(74, 19)
        Me.TextBoxFive.TabIndex = 9
        '
        'LabelFive
        '
        Me.LabelFive.Location = New System.Drawing.Point(209, 119)
        Me.LabelFive.Name = "Label11"
        Me.LabelFive.Size = New System.Drawing.Size(82, 19)
        Me.LabelFive.TabIndex = 8
        Me.LabelFive.Text = "５．コーナーＲ"
        '
        'LabelSix
        '
        Me.LabelSix.Location = New System.Drawing.Point(209, 94)
        Me.LabelSix.Name = "Label10"
        Me.LabelSix.Size = New System.Drawing.Size(82, 19)
        Me.LabelSix.TabIndex = 7
        Me.LabelSix.Text = "４．フランジ厚"
        '
        'LabelSeven
        '
        Me.LabelSeven.Location = New System.Drawing.Point(209, 69)
        Me.LabelSeven.Name = "Label9"
        Me.LabelSeven.Size = New System.Drawing.Size(82, 19)
        Me.LabelSeven.TabIndex = 6
        Me.LabelSeven.Text = "３．フランジ幅"
        '
        'LabelEight
        '
        Me.LabelEight.Location = New System.Drawing.Point(209, 44)
        Me.LabelEight.Name = "Label8"
        Me.LabelEight.Size = New System.Drawing.Size(82, 19)
        Me.LabelEight.TabIndex = 5
        Me.LabelEight.Text = "２．ウェブ厚"
        '
        'ThirdListBox
        '
        Me.ThirdListBox.FormattingEnabled = True
        Me.ThirdListBox.ItemHeight = 12
        Me.ThirdListBox.Location = New System.Drawing.Point(15, 17)
        Me.ThirdListBox.Name = "ListBox4"
        Me.ThirdListBox.Size = New System.Drawing.Size(169, 232)
        Me.ThirdListBox.TabIndex = 1
        '
        'LabelFour
        '
        Me.LabelFour.Location = New System.Drawing.Point(209, 19)
        Me.LabelFour.Name = "Label2"
        Me.LabelFour.Size = New System.Drawing.Size(82, 19)
        Me.LabelFour.TabIndex = 0
        Me.LabelFour.Text = "１．ウェブ高"
        '
        'TabPageThree
        '
        Me.TabPageThree.Controls.Add(Me.ButtonTwentyTwo)
        Me.TabPageThree.Controls.Add(Me.ButtonTen)
        Me.TabPageThree.Controls.Add(Me.ButtonEleven)
        Me.TabPageThree.Controls.Add(Me.ButtonTwelve)
        Me.TabPageThree.Controls.Add(Me.ButtonThirteen)
        Me.TabPageThree.Controls.Add(Me.LabelEleven)
        Me.TabPageThree.Controls.Add(Me.LabelTwelve)
        Me.TabPageThree.Controls.Add(Me.FifthListBox)
        Me.TabPageThree.Location = New System.Drawing.Point(4, 22)
        Me.TabPageThree.Name = "TabPage3"
        Me.TabPageThree.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageThree.Size = New System.Drawing.Size(395, 263)
        Me.TabPageThree.TabIndex = 2
        Me.TabPageThree.Text = "順序変更"
        Me.TabPageThree.UseVisualStyleBackColor = True
        '
        'ButtonTwentyTwo
        '
        Me.ButtonTwentyTwo.Location = New System.Drawing.Point(108, 201)
        Me.ButtonTwentyTwo.Name = "Button25"
        Me.ButtonTwentyTwo.Size = New System.Drawing.Size(95, 52)
        Me.ButtonTwentyTwo.TabIndex = 9
        Me.ButtonTwentyTwo.Text = "決定・保存"
        Me.ButtonTwentyTwo.UseVisualStyleBackColor = True
        '
        'ButtonTen
        '
        Me.ButtonTen.Location = New System.Drawing.Point(108, 25)
        Me.ButtonTen.Name = "Button15"
        Me.ButtonTen.Size = New System.Drawing.Size(95, 30)
        Me.ButtonTen.TabIndex = 8
        Me.ButtonTen.Text = "ﾘｽﾄの読出し"
        Me.ButtonTen.UseVisualStyleBackColor = True
        '
        'ButtonEleven
        '
        Me.ButtonEleven.Location = New System.Drawing.Point(108, 143)
        Me.ButtonEleven.Name = "Button14"
        Me.ButtonEleven.Size = New System.Drawing.Size(95, 52)
        Me.ButtonEleven.TabIndex = 7
        Me.ButtonEleven.Text = "編集中止"
        Me.ButtonEleven.UseVisualStyleBackColor = True
        '
        'ButtonTwelve
        '
        Me.ButtonTwelve.Location = New System.Drawing.Point(108, 97)
        Me.ButtonTwelve.Name = "Button13"
        Me.ButtonTwelve.Size = New System.Drawing.Size(95, 30)
        Me.ButtonTwelve.TabIndex = 6
        Me.ButtonTwelve.Text = "下へ移動"
        Me.ButtonTwelve.UseVisualStyleBackColor = True
        '
        'ButtonThirteen
        '
        Me.ButtonThirteen.Location = New System.Drawing.Point(108, 61)
        Me.ButtonThirteen.Name = "Button12"
        Me.ButtonThirteen.Size = New System.Drawing.Size(95, 30)
        Me.ButtonThirteen.TabIndex = 5
        Me.ButtonThirteen.Text = "上へ移動"
        Me.ButtonThirteen.UseVisualStyleBackColor = True
        '
        'LabelEleven
        '
        Me.LabelEleven.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelEleven.Location = New System.Drawing.Point(11, 239)
        Me.LabelEleven.Name = "Label14"
        Me.LabelEleven.Size = New System.Drawing.Size(91, 14)
        Me.LabelEleven.TabIndex = 4
        Me.LabelEleven.Text = "Label14"
        Me.LabelEleven.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTwelve
        '
        Me.LabelTwelve.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTwelve.Location = New System.Drawing.Point(14, 8)
        Me.LabelTwelve.Name = "Label13"
        Me.LabelTwelve.Size = New System.Drawing.Size(105, 15)
        Me.LabelTwelve.TabIndex = 3
        Me.LabelTwelve.Text = "部材ﾘｽﾄの並替え"
        Me.LabelTwelve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FifthListBox
        '
        Me.FifthListBox.FormattingEnabled = True
        Me.FifthListBox.ItemHeight = 12
        Me.FifthListBox.Location = New System.Drawing.Point(13, 26)
        Me.FifthListBox.Name = "ListBox5"
        Me.FifthListBox.Size = New System.Drawing.Size(89, 208)
        Me.FifthListBox.TabIndex = 0
        '
        'TabPageFour
        '
        Me.TabPageFour.Controls.Add(Me.LastPictureBox)
        Me.TabPageFour.Controls.Add(Me.GroupBoxSeven)
        Me.TabPageFour.Controls.Add(Me.GroupBoxEight)
        Me.TabPageFour.Controls.Add(Me.GroupBoxNine)
        Me.TabPageFour.Controls.Add(Me.GroupBoxTen)
        Me.TabPageFour.Controls.Add(Me.GroupBoxEleven)
        Me.TabPageFour.Controls.Add(Me.GroupBoxFive)
        Me.TabPageFour.Controls.Add(Me.GroupBoxSix)
        Me.TabPageFour.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFour.Name = "TabPage4"
        Me.TabPageFour.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFour.Size = New System.Drawing.Size(395, 263)
        Me.TabPageFour.TabIndex = 3
        Me.TabPageFour.Text = "諸設定"
        Me.TabPageFour.UseVisualStyleBackColor = True
        '
        'LastPictureBox
        '
        Me.LastPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastPictureBox.Location = New System.Drawing.Point(10, 86)
        Me.LastPictureBox.Name = "PictureBox2"
        Me.LastPictureBox.Size = New System.Drawing.Size(110, 80)
        Me.LastPictureBox.TabIndex = 29
        Me.LastPictureBox.TabStop = False
        '
        'GroupBoxSeven
        '
        Me.GroupBoxSeven.Controls.Add(Me.RadioButton12)
        Me.GroupBoxSeven.Controls.Add(Me.RadioButton11)
        Me.GroupBoxSeven.Location = New System.Drawing.Point(260, 16)
        Me.GroupBoxSeven.Name = "GroupBox12"
        Me.GroupBoxSeven.Size = New System.Drawing.Size(129, 62)
        Me.GroupBoxSeven.TabIndex = 28
        Me.GroupBoxSeven.TabStop = False
        Me.GroupBoxSeven.Text = "ﾎﾟｲﾝﾄの折り返し動作"
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(110, 16)
        Me.RadioButton12.TabIndex = 1
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "次の面へ移動する"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(6, 22)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(123, 16)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "同位置面で折り返す"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'GroupBoxEight
        '
        Me.GroupBoxEight.Controls.Add(Me.RadioButton10)
        Me.GroupBoxEight.Controls.Add(Me.RadioButton9)
        Me.GroupBoxEight.Location = New System.Drawing.Point(260, 99)
        Me.GroupBoxEight.Name = "GroupBox11"
        Me.GroupBoxEight.Size = New System.Drawing.Size(129, 62)
        Me.GroupBoxEight.TabIndex = 27
        Me.GroupBoxEight.TabStop = False
        Me.GroupBoxEight.Text = "反転時のﾎﾟｲﾝﾄ動作"
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(92, 16)
        Me.RadioButton10.TabIndex = 1
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "製品のみ反転"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(6, 22)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(112, 16)
        Me.RadioButton9.TabIndex = 0
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "製品と同時に反転"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'GroupBoxNine
        '
        Me.GroupBoxNine.Controls.Add(Me.ButtonTwentyThree)
        Me.GroupBoxNine.Controls.Add(Me.ButtonTwentyFour)
        Me.GroupBoxNine.Location = New System.Drawing.Point(135, 186)
        Me.GroupBoxNine.Name = "GroupBox10"
        Me.GroupBoxNine.Size = New System.Drawing.Size(109, 62)
        Me.GroupBoxNine.TabIndex = 26
        Me.GroupBoxNine.TabStop = False
        Me.GroupBoxNine.Text = "作図ﾎﾟｲﾝﾄの色"
        '
        'ButtonTwentyThree
        '
        Me.ButtonTwentyThree.Location = New System.Drawing.Point(9, 22)
        Me.ButtonTwentyThree.Name = "Button24"
        Me.ButtonTwentyThree.Size = New System.Drawing.Size(41, 34)
        Me.ButtonTwentyThree.TabIndex = 1
        Me.ButtonTwentyThree.Text = "変更"
        Me.ButtonTwentyThree.UseVisualStyleBackColor = True
        '
        'ButtonTwentyFour
        '
        Me.ButtonTwentyFour.Location = New System.Drawing.Point(58, 22)
        Me.ButtonTwentyFour.Name = "Button23"
        Me.ButtonTwentyFour.Size = New System.Drawing.Size(41, 34)
        Me.ButtonTwentyFour.TabIndex = 0
        Me.ButtonTwentyFour.Text = "標準"
        Me.ButtonTwentyFour.UseVisualStyleBackColor = True
        '
        'GroupBoxTen
        '
        Me.GroupBoxTen.Controls.Add(Me.ButtonEighteen)
        Me.GroupBoxTen.Controls.Add(Me.ButtonNineteen)
        Me.GroupBoxTen.Location = New System.Drawing.Point(135, 16)
        Me.GroupBoxTen.Name = "GroupBox9"
        Me.GroupBoxTen.Size = New System.Drawing.Size(109, 62)
        Me.GroupBoxTen.TabIndex = 25
        Me.GroupBoxTen.TabStop = False
        Me.GroupBoxTen.Text = "中心線の色"
        '
        'ButtonEighteen
        '
        Me.ButtonEighteen.Location = New System.Drawing.Point(9, 22)
        Me.ButtonEighteen.Name = "Button22"
        Me.ButtonEighteen.Size = New System.Drawing.Size(41, 34)
        Me.ButtonEighteen.TabIndex = 1
        Me.ButtonEighteen.Text = "変更"
        Me.ButtonEighteen.UseVisualStyleBackColor = True
        '
        'ButtonNineteen
        '
        Me.ButtonNineteen.Location = New System.Drawing.Point(58, 22)
        Me.ButtonNineteen.Name = "Button21"
        Me.ButtonNineteen.Size = New System.Drawing.Size(41, 34)
        Me.ButtonNineteen.TabIndex = 0
        Me.ButtonNineteen.Text = "標準"
        Me.ButtonNineteen.UseVisualStyleBackColor = True
        '
        'GroupBoxEleven
        '
        Me.GroupBoxEleven.Controls.Add(Me.ButtonTwenty)
        Me.GroupBoxEleven.Controls.Add(Me.ButtonTwentyOne)
        Me.GroupBoxEleven.Location = New System.Drawing.Point(135, 99)
        Me.GroupBoxEleven.Name = "GroupBox8"
        Me.GroupBoxEleven.Size = New System.Drawing.Size(109, 62)
        Me.GroupBoxEleven.TabIndex = 24
        Me.GroupBoxEleven.TabStop = False
        Me.GroupBoxEleven.Text = "型鋼の形状の色"
        '
        'ButtonTwenty
        '
        Me.ButtonTwenty.Location = New System.Drawing.Point(9, 22)
        Me.ButtonTwenty.Name = "Button20"
        Me.ButtonTwenty.Size = New System.Drawing.Size(41, 34)
        Me.ButtonTwenty.TabIndex = 1
        Me.ButtonTwenty.Text = "変更"
        Me.ButtonTwenty.UseVisualStyleBackColor = True
        '
        'ButtonTwentyOne
        '
        Me.ButtonTwentyOne.Location = New System.Drawing.Point(58, 22)
        Me.ButtonTwentyOne.Name = "Button19"
        Me.ButtonTwentyOne.Size = New System.Drawing.Size(41, 34)
        Me.ButtonTwentyOne.TabIndex = 0
        Me.ButtonTwentyOne.Text = "標準"
        Me.ButtonTwentyOne.UseVisualStyleBackColor = True
        '
        'GroupBoxFive
        '
        Me.GroupBoxFive.Controls.Add(Me.RadioButton8)
        Me.GroupBoxFive.Controls.Add(Me.RadioButton7)
        Me.GroupBoxFive.Location = New System.Drawing.Point(10, 177)
        Me.GroupBoxFive.Name = "GroupBox7"
        Me.GroupBoxFive.Size = New System.Drawing.Size(110, 71)
        Me.GroupBoxFive.TabIndex = 21
        Me.GroupBoxFive.TabStop = False
        Me.GroupBoxFive.Text = "jww中心線の線種"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(9, 47)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(85, 16)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "一点鎖２ (6)"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(9, 25)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(85, 16)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "一点鎖１ (5)"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'GroupBoxSix
        '
        Me.GroupBoxSix.Controls.Add(Me.ButtonFourteen)
        Me.GroupBoxSix.Controls.Add(Me.ButtonFifteen)
        Me.GroupBoxSix.Location = New System.Drawing.Point(10, 16)
        Me.GroupBoxSix.Name = "GroupBox6"
        Me.GroupBoxSix.Size = New System.Drawing.Size(110, 62)
        Me.GroupBoxSix.TabIndex = 20
        Me.GroupBoxSix.TabStop = False
        Me.GroupBoxSix.Text = "背景色"
        '
        'ButtonFourteen
        '
        Me.ButtonFourteen.Location = New System.Drawing.Point(58, 22)
        Me.ButtonFourteen.Name = "Button6"
        Me.ButtonFourteen.Size = New System.Drawing.Size(41, 34)
        Me.ButtonFourteen.TabIndex = 19
        Me.ButtonFourteen.Text = "標準"
        Me.ButtonFourteen.UseVisualStyleBackColor = True
        '
        'ButtonFifteen
        '
        Me.ButtonFifteen.Location = New System.Drawing.Point(9, 22)
        Me.ButtonFifteen.Name = "Button5"
        Me.ButtonFifteen.Size = New System.Drawing.Size(41, 34)
        Me.ButtonFifteen.TabIndex = 18
        Me.ButtonFifteen.Text = "変更"
        Me.ButtonFifteen.UseVisualStyleBackColor = True
        '
        'TabPageFive
        '
        Me.TabPageFive.Controls.Add(Me.LabelNine)
        Me.TabPageFive.Controls.Add(Me.FourthListBox)
        Me.TabPageFive.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFive.Name = "TabPage5"
        Me.TabPageFive.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFive.Size = New System.Drawing.Size(395, 263)
        Me.TabPageFive.TabIndex = 4
        Me.TabPageFive.Text = "各種試験"
        Me.TabPageFive.UseVisualStyleBackColor = True
        '
        'LabelNine
        '
        Me.LabelNine.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNine.Location = New System.Drawing.Point(13, 246)
        Me.LabelNine.Name = "Label7"
        Me.LabelNine.Size = New System.Drawing.Size(209, 20)
        Me.LabelNine.TabIndex = 5
        Me.LabelNine.Text = "『jwc_temp.txt』 の内容です．"
        '
        'FourthListBox
        '
        Me.FourthListBox.FormattingEnabled = True
        Me.FourthListBox.ItemHeight = 12
        Me.FourthListBox.Location = New System.Drawing.Point(15, 18)
        Me.FourthListBox.Name = "ListBox3"
        Me.FourthListBox.Size = New System.Drawing.Size(361, 220)
        Me.FourthListBox.TabIndex = 0
        '
        'TabPageSix
        '
        Me.TabPageSix.Controls.Add(Me.TextBox8)
        Me.TabPageSix.Controls.Add(Me.TextBox7)
        Me.TabPageSix.Controls.Add(Me.LinkLabel1)
        Me.TabPageSix.Controls.Add(Me.Label15)
        Me.TabPageSix.Controls.Add(Me.TextBox6)
        Me.TabPageSix.Controls.Add(Me.ButtonSixteen)
        Me.TabPageSix.Controls.Add(Me.ButtonSeventeen)
        Me.TabPageSix.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSix.Name = "TabPage6"
        Me.TabPageSix.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSix.Size = New System.Drawing.Size(395, 263)
        Me.TabPageSix.TabIndex = 5
        Me.TabPageSix.Text = "jww型鋼配置"
        Me.TabPageSix.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox8.Location = New System.Drawing.Point(16, 237)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(363, 19)
        Me.TextBox8.TabIndex = 32
        Me.TextBox8.Text = "http://www.microsoft.com/ja-jp/download/details.aspx?id=25150"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox7.Location = New System.Drawing.Point(16, 214)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(363, 19)
        Me.TextBox7.TabIndex = 31
        Me.TextBox7.Text = "Microsoft .NET Framework 3.5 Service Pack 1 (フル パッケージ)"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(10, 4)
        Me.LinkLabel1.Location = New System.Drawing.Point(208, 27)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(143, 17)
        Me.LinkLabel1.TabIndex = 30
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "作者へのご連絡は、 こちらへ"
        Me.LinkLabel1.UseCompatibleTextRendering = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 198)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(212, 12)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "jww型鋼配置には以下のソフトが必要です。"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(16, 51)
        Me.TextBox6.Multiline = True
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox6.Size = New System.Drawing.Size(363, 142)
        Me.TextBox6.TabIndex = 28
        '
        'ButtonSixteen
        '
        Me.ButtonSixteen.Location = New System.Drawing.Point(114, 16)
        Me.ButtonSixteen.Name = "Button17"
        Me.ButtonSixteen.Size = New System.Drawing.Size(74, 29)
        Me.ButtonSixteen.TabIndex = 27
        Me.ButtonSixteen.Text = "改変履歴"
        Me.ButtonSixteen.UseVisualStyleBackColor = True
        '
        'ButtonSeventeen
        '
        Me.ButtonSeventeen.Location = New System.Drawing.Point(16, 16)
        Me.ButtonSeventeen.Name = "Button16"
        Me.ButtonSeventeen.Size = New System.Drawing.Size(92, 29)
        Me.ButtonSeventeen.TabIndex = 26
        Me.ButtonSeventeen.Text = "jww型鋼配置"
        Me.ButtonSeventeen.UseVisualStyleBackColor = True
        '
        'DrawingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 312)
        Me.Controls.Add(Me.MainTabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "あははっ　簡単!!　jww型鋼配置　2013年1月17日版"
        Me.MainTabControl.ResumeLayout(False)
        Me.TabPageOne.ResumeLayout(False)
        Me.TabPageOne.PerformLayout()
        Me.GroupBoxOne.ResumeLayout(False)
        Me.GroupBoxOne.PerformLayout()
        Me.GroupBoxTwo.ResumeLayout(False)
        Me.GroupBoxTwo.PerformLayout()
        Me.GroupBoxThree.ResumeLayout(False)
        Me.GroupBoxThree.PerformLayout()
        Me.GroupBoxFour.ResumeLayout(False)
        Me.GroupBoxFour.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageTwo.ResumeLayout(False)
        Me.TabPageTwo.PerformLayout()
        Me.TabPageThree.ResumeLayout(False)
        Me.TabPageFour.ResumeLayout(False)
        CType(Me.LastPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSeven.ResumeLayout(False)
        Me.GroupBoxSeven.PerformLayout()
        Me.GroupBoxEight.ResumeLayout(False)
        Me.GroupBoxEight.PerformLayout()
        Me.GroupBoxNine.ResumeLayout(False)
        Me.GroupBoxTen.ResumeLayout(False)
        Me.GroupBoxEleven.ResumeLayout(False)
        Me.GroupBoxFive.ResumeLayout(False)
        Me.GroupBoxFive.PerformLayout()
        Me.GroupBoxSix.ResumeLayout(False)
        Me.TabPageFive.ResumeLayout(False)
        Me.TabPageSix.ResumeLayout(False)
        Me.TabPageSix.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
