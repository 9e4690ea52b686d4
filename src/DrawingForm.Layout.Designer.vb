Partial Class DrawingForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrawingForm))
        Me.tabControl = New System.Windows.Forms.TabControl
        Me.placementTab = New System.Windows.Forms.TabPage
        Me.sectionNumberLabel = New System.Windows.Forms.Label
        Me.categoryCountLabel = New System.Windows.Forms.Label
        Me.useJwwLineAttrCheck = New System.Windows.Forms.CheckBox
        Me.lineTypeGroup = New System.Windows.Forms.GroupBox
        Me.lineTypeLabel = New System.Windows.Forms.Label
        Me.lineColorLabel = New System.Windows.Forms.Label
        Me.lineTypeCombo = New System.Windows.Forms.ComboBox
        Me.lineColorCombo = New System.Windows.Forms.ComboBox
        Me.leftRightGroup = New System.Windows.Forms.GroupBox
        Me.leftRightFlipRadio = New System.Windows.Forms.RadioButton
        Me.leftRightNormalRadio = New System.Windows.Forms.RadioButton
        Me.upDownGroup = New System.Windows.Forms.GroupBox
        Me.upDownFlipRadio = New System.Windows.Forms.RadioButton
        Me.upDownNormalRadio = New System.Windows.Forms.RadioButton
        Me.centerGroup = New System.Windows.Forms.GroupBox
        Me.centerPresenceLabel = New System.Windows.Forms.Label
        Me.centerCheck = New System.Windows.Forms.CheckBox
        Me.moveRightButton = New System.Windows.Forms.Button
        Me.moveDownButton = New System.Windows.Forms.Button
        Me.placeJwwButton = New System.Windows.Forms.Button
        Me.exitButton = New System.Windows.Forms.Button
        Me.sectionList = New System.Windows.Forms.ListBox
        Me.categoryList = New System.Windows.Forms.ListBox
        Me.previewPicture = New System.Windows.Forms.PictureBox
        Me.bhTab = New System.Windows.Forms.TabPage
        Me.deleteButton = New System.Windows.Forms.Button
        Me.addButton = New System.Windows.Forms.Button
        Me.changeButton = New System.Windows.Forms.Button
        Me.clearButton = New System.Windows.Forms.Button
        Me.loadDataButton = New System.Windows.Forms.Button
        Me.headMarkLabel = New System.Windows.Forms.Label
        Me.cornerRadiusBox = New System.Windows.Forms.TextBox
        Me.flangeThicknessBox = New System.Windows.Forms.TextBox
        Me.flangeWidthBox = New System.Windows.Forms.TextBox
        Me.webThicknessBox = New System.Windows.Forms.TextBox
        Me.webHeightBox = New System.Windows.Forms.TextBox
        Me.cornerRadiusLabel = New System.Windows.Forms.Label
        Me.flangeThicknessLabel = New System.Windows.Forms.Label
        Me.flangeWidthLabel = New System.Windows.Forms.Label
        Me.webThicknessLabel = New System.Windows.Forms.Label
        Me.bhList = New System.Windows.Forms.ListBox
        Me.webHeightLabel = New System.Windows.Forms.Label
        Me.orderTab = New System.Windows.Forms.TabPage
        Me.saveOrderButton = New System.Windows.Forms.Button
        Me.loadListButton = New System.Windows.Forms.Button
        Me.cancelEditButton = New System.Windows.Forms.Button
        Me.moveDownOrderButton = New System.Windows.Forms.Button
        Me.moveUpOrderButton = New System.Windows.Forms.Button
        Me.orderCountLabel = New System.Windows.Forms.Label
        Me.orderTitleLabel = New System.Windows.Forms.Label
        Me.orderList = New System.Windows.Forms.ListBox
        Me.settingsTab = New System.Windows.Forms.TabPage
        Me.settingsPicture = New System.Windows.Forms.PictureBox
        Me.wrapModeGroup = New System.Windows.Forms.GroupBox
        Me.wrapNextFaceRadio = New System.Windows.Forms.RadioButton
        Me.wrapSameFaceRadio = New System.Windows.Forms.RadioButton
        Me.flipPointGroup = New System.Windows.Forms.GroupBox
        Me.flipProductOnlyRadio = New System.Windows.Forms.RadioButton
        Me.flipWithProductRadio = New System.Windows.Forms.RadioButton
        Me.drawPointColorGroup = New System.Windows.Forms.GroupBox
        Me.drawPointChangeButton = New System.Windows.Forms.Button
        Me.drawPointDefaultButton = New System.Windows.Forms.Button
        Me.centerLineColorGroup = New System.Windows.Forms.GroupBox
        Me.centerLineChangeButton = New System.Windows.Forms.Button
        Me.centerLineDefaultButton = New System.Windows.Forms.Button
        Me.shapeColorGroup = New System.Windows.Forms.GroupBox
        Me.shapeChangeButton = New System.Windows.Forms.Button
        Me.shapeDefaultButton = New System.Windows.Forms.Button
        Me.centerLineStyleGroup = New System.Windows.Forms.GroupBox
        Me.centerStyle2Radio = New System.Windows.Forms.RadioButton
        Me.centerStyle1Radio = New System.Windows.Forms.RadioButton
        Me.backColorGroup = New System.Windows.Forms.GroupBox
        Me.backColorDefaultButton = New System.Windows.Forms.Button
        Me.backColorChangeButton = New System.Windows.Forms.Button
        Me.testTab = New System.Windows.Forms.TabPage
        Me.testFileLabel = New System.Windows.Forms.Label
        Me.testList = New System.Windows.Forms.ListBox
        Me.aboutTab = New System.Windows.Forms.TabPage
        Me.urlBox = New System.Windows.Forms.TextBox
        Me.requirementBox = New System.Windows.Forms.TextBox
        Me.authorLink = New System.Windows.Forms.LinkLabel
        Me.requirementsLabel = New System.Windows.Forms.Label
        Me.historyBox = New System.Windows.Forms.TextBox
        Me.historyButton = New System.Windows.Forms.Button
        Me.copyrightButton = New System.Windows.Forms.Button
        Me.colorDialog = New System.Windows.Forms.ColorDialog
        Me.tabControl.SuspendLayout()
        Me.placementTab.SuspendLayout()
        Me.lineTypeGroup.SuspendLayout()
        Me.leftRightGroup.SuspendLayout()
        Me.upDownGroup.SuspendLayout()
        Me.centerGroup.SuspendLayout()
        CType(Me.previewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bhTab.SuspendLayout()
        Me.orderTab.SuspendLayout()
        Me.settingsTab.SuspendLayout()
        CType(Me.settingsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wrapModeGroup.SuspendLayout()
        Me.flipPointGroup.SuspendLayout()
        Me.drawPointColorGroup.SuspendLayout()
        Me.centerLineColorGroup.SuspendLayout()
        Me.shapeColorGroup.SuspendLayout()
        Me.centerLineStyleGroup.SuspendLayout()
        Me.backColorGroup.SuspendLayout()
        Me.testTab.SuspendLayout()
        Me.aboutTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.placementTab)
        Me.tabControl.Controls.Add(Me.bhTab)
        Me.tabControl.Controls.Add(Me.orderTab)
        Me.tabControl.Controls.Add(Me.settingsTab)
        Me.tabControl.Controls.Add(Me.testTab)
        Me.tabControl.Controls.Add(Me.aboutTab)
        Me.tabControl.Location = New System.Drawing.Point(12, 12)
        Me.tabControl.Name = "TabControl1"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(403, 289)
        Me.tabControl.TabIndex = 0
        '
        'placementTab
        '
        Me.placementTab.Controls.Add(Me.sectionNumberLabel)
        Me.placementTab.Controls.Add(Me.categoryCountLabel)
        Me.placementTab.Controls.Add(Me.useJwwLineAttrCheck)
        Me.placementTab.Controls.Add(Me.lineTypeGroup)
        Me.placementTab.Controls.Add(Me.leftRightGroup)
        Me.placementTab.Controls.Add(Me.upDownGroup)
        Me.placementTab.Controls.Add(Me.centerGroup)
        Me.placementTab.Controls.Add(Me.moveRightButton)
        Me.placementTab.Controls.Add(Me.moveDownButton)
        Me.placementTab.Controls.Add(Me.placeJwwButton)
        Me.placementTab.Controls.Add(Me.exitButton)
        Me.placementTab.Controls.Add(Me.sectionList)
        Me.placementTab.Controls.Add(Me.categoryList)
        Me.placementTab.Controls.Add(Me.previewPicture)
        Me.placementTab.Location = New System.Drawing.Point(4, 22)
        Me.placementTab.Name = "TabPage1"
        Me.placementTab.Padding = New System.Windows.Forms.Padding(3)
        Me.placementTab.Size = New System.Drawing.Size(395, 263)
        Me.placementTab.TabIndex = 0
        Me.placementTab.Text = "配　置"
        Me.placementTab.UseVisualStyleBackColor = True
        '
        'sectionNumberLabel
        '
        Me.sectionNumberLabel.AutoSize = True
        Me.sectionNumberLabel.BackColor = System.Drawing.SystemColors.Control
        Me.sectionNumberLabel.Location = New System.Drawing.Point(162, 155)
        Me.sectionNumberLabel.Name = "Label3"
        Me.sectionNumberLabel.Size = New System.Drawing.Size(38, 12)
        Me.sectionNumberLabel.TabIndex = 13
        Me.sectionNumberLabel.Text = "Label3"
        '
        'categoryCountLabel
        '
        Me.categoryCountLabel.Location = New System.Drawing.Point(310, 211)
        Me.categoryCountLabel.Name = "Label1"
        Me.categoryCountLabel.Size = New System.Drawing.Size(77, 18)
        Me.categoryCountLabel.TabIndex = 12
        Me.categoryCountLabel.Text = "Label1"
        Me.categoryCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'useJwwLineAttrCheck
        '
        Me.useJwwLineAttrCheck.AutoSize = True
        Me.useJwwLineAttrCheck.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.useJwwLineAttrCheck.Location = New System.Drawing.Point(7, 183)
        Me.useJwwLineAttrCheck.Name = "CheckBox2"
        Me.useJwwLineAttrCheck.Size = New System.Drawing.Size(147, 16)
        Me.useJwwLineAttrCheck.TabIndex = 11
        Me.useJwwLineAttrCheck.Text = "jwwの『線属性』で作図"
        Me.useJwwLineAttrCheck.UseVisualStyleBackColor = True
        '
        'lineTypeGroup
        '
        Me.lineTypeGroup.Controls.Add(Me.lineTypeLabel)
        Me.lineTypeGroup.Controls.Add(Me.lineColorLabel)
        Me.lineTypeGroup.Controls.Add(Me.lineTypeCombo)
        Me.lineTypeGroup.Controls.Add(Me.lineColorCombo)
        Me.lineTypeGroup.Location = New System.Drawing.Point(65, 207)
        Me.lineTypeGroup.Name = "GroupBox4"
        Me.lineTypeGroup.Size = New System.Drawing.Size(96, 54)
        Me.lineTypeGroup.TabIndex = 10
        Me.lineTypeGroup.TabStop = False
        Me.lineTypeGroup.Text = "線の種類"
        '
        'lineTypeLabel
        '
        Me.lineTypeLabel.AutoSize = True
        Me.lineTypeLabel.Location = New System.Drawing.Point(56, 14)
        Me.lineTypeLabel.Name = "Label6"
        Me.lineTypeLabel.Size = New System.Drawing.Size(29, 12)
        Me.lineTypeLabel.TabIndex = 26
        Me.lineTypeLabel.Text = "線種"
        '
        'lineColorLabel
        '
        Me.lineColorLabel.AutoSize = True
        Me.lineColorLabel.Location = New System.Drawing.Point(11, 14)
        Me.lineColorLabel.Name = "Label5"
        Me.lineColorLabel.Size = New System.Drawing.Size(29, 12)
        Me.lineColorLabel.TabIndex = 25
        Me.lineColorLabel.Text = "線色"
        '
        'lineTypeCombo
        '
        Me.lineTypeCombo.FormattingEnabled = True
        Me.lineTypeCombo.Location = New System.Drawing.Point(55, 29)
        Me.lineTypeCombo.Name = "ComboBox2"
        Me.lineTypeCombo.Size = New System.Drawing.Size(31, 20)
        Me.lineTypeCombo.TabIndex = 3
        '
        'lineColorCombo
        '
        Me.lineColorCombo.FormattingEnabled = True
        Me.lineColorCombo.Location = New System.Drawing.Point(10, 29)
        Me.lineColorCombo.Name = "ComboBox1"
        Me.lineColorCombo.Size = New System.Drawing.Size(33, 20)
        Me.lineColorCombo.TabIndex = 2
        '
        'leftRightGroup
        '
        Me.leftRightGroup.Controls.Add(Me.leftRightFlipRadio)
        Me.leftRightGroup.Controls.Add(Me.leftRightNormalRadio)
        Me.leftRightGroup.Location = New System.Drawing.Point(232, 172)
        Me.leftRightGroup.Name = "GroupBox3"
        Me.leftRightGroup.Size = New System.Drawing.Size(59, 54)
        Me.leftRightGroup.TabIndex = 9
        Me.leftRightGroup.TabStop = False
        Me.leftRightGroup.Text = "左右"
        '
        'leftRightFlipRadio
        '
        Me.leftRightFlipRadio.AutoSize = True
        Me.leftRightFlipRadio.Location = New System.Drawing.Point(6, 35)
        Me.leftRightFlipRadio.Name = "RadioButton4"
        Me.leftRightFlipRadio.Size = New System.Drawing.Size(47, 16)
        Me.leftRightFlipRadio.TabIndex = 2
        Me.leftRightFlipRadio.TabStop = True
        Me.leftRightFlipRadio.Text = "反転"
        Me.leftRightFlipRadio.UseVisualStyleBackColor = True
        '
        'leftRightNormalRadio
        '
        Me.leftRightNormalRadio.AutoSize = True
        Me.leftRightNormalRadio.Location = New System.Drawing.Point(6, 18)
        Me.leftRightNormalRadio.Name = "RadioButton3"
        Me.leftRightNormalRadio.Size = New System.Drawing.Size(47, 16)
        Me.leftRightNormalRadio.TabIndex = 1
        Me.leftRightNormalRadio.TabStop = True
        Me.leftRightNormalRadio.Text = "通常"
        Me.leftRightNormalRadio.UseVisualStyleBackColor = True
        '
        'upDownGroup
        '
        Me.upDownGroup.Controls.Add(Me.upDownFlipRadio)
        Me.upDownGroup.Controls.Add(Me.upDownNormalRadio)
        Me.upDownGroup.Location = New System.Drawing.Point(167, 172)
        Me.upDownGroup.Name = "GroupBox2"
        Me.upDownGroup.Size = New System.Drawing.Size(59, 54)
        Me.upDownGroup.TabIndex = 8
        Me.upDownGroup.TabStop = False
        Me.upDownGroup.Text = "上下"
        '
        'upDownFlipRadio
        '
        Me.upDownFlipRadio.AutoSize = True
        Me.upDownFlipRadio.Location = New System.Drawing.Point(8, 35)
        Me.upDownFlipRadio.Name = "RadioButton2"
        Me.upDownFlipRadio.Size = New System.Drawing.Size(47, 16)
        Me.upDownFlipRadio.TabIndex = 2
        Me.upDownFlipRadio.TabStop = True
        Me.upDownFlipRadio.Text = "反転"
        Me.upDownFlipRadio.UseVisualStyleBackColor = True
        '
        'upDownNormalRadio
        '
        Me.upDownNormalRadio.AutoSize = True
        Me.upDownNormalRadio.Location = New System.Drawing.Point(8, 17)
        Me.upDownNormalRadio.Name = "RadioButton1"
        Me.upDownNormalRadio.Size = New System.Drawing.Size(47, 16)
        Me.upDownNormalRadio.TabIndex = 1
        Me.upDownNormalRadio.TabStop = True
        Me.upDownNormalRadio.Text = "通常"
        Me.upDownNormalRadio.UseVisualStyleBackColor = True
        '
        'centerGroup
        '
        Me.centerGroup.Controls.Add(Me.centerPresenceLabel)
        Me.centerGroup.Controls.Add(Me.centerCheck)
        Me.centerGroup.Location = New System.Drawing.Point(6, 207)
        Me.centerGroup.Name = "GroupBox1"
        Me.centerGroup.Size = New System.Drawing.Size(53, 54)
        Me.centerGroup.TabIndex = 7
        Me.centerGroup.TabStop = False
        Me.centerGroup.Text = "ｾﾝﾀｰ"
        '
        'centerPresenceLabel
        '
        Me.centerPresenceLabel.AutoSize = True
        Me.centerPresenceLabel.Location = New System.Drawing.Point(9, 17)
        Me.centerPresenceLabel.Name = "Label4"
        Me.centerPresenceLabel.Size = New System.Drawing.Size(29, 12)
        Me.centerPresenceLabel.TabIndex = 1
        Me.centerPresenceLabel.Text = "有無"
        '
        'centerCheck
        '
        Me.centerCheck.AutoSize = True
        Me.centerCheck.Location = New System.Drawing.Point(8, 32)
        Me.centerCheck.Name = "CheckBox1"
        Me.centerCheck.Size = New System.Drawing.Size(36, 16)
        Me.centerCheck.TabIndex = 0
        Me.centerCheck.Text = "有"
        Me.centerCheck.UseVisualStyleBackColor = True
        '
        'moveRightButton
        '
        Me.moveRightButton.Location = New System.Drawing.Point(65, 159)
        Me.moveRightButton.Name = "Button4"
        Me.moveRightButton.Size = New System.Drawing.Size(43, 19)
        Me.moveRightButton.TabIndex = 6
        Me.moveRightButton.Text = "→"
        Me.moveRightButton.UseVisualStyleBackColor = True
        '
        'moveDownButton
        '
        Me.moveDownButton.Location = New System.Drawing.Point(9, 159)
        Me.moveDownButton.Name = "Button3"
        Me.moveDownButton.Size = New System.Drawing.Size(43, 19)
        Me.moveDownButton.TabIndex = 5
        Me.moveDownButton.Text = "↓"
        Me.moveDownButton.UseVisualStyleBackColor = True
        '
        'placeJwwButton
        '
        Me.placeJwwButton.Location = New System.Drawing.Point(167, 231)
        Me.placeJwwButton.Name = "Button2"
        Me.placeJwwButton.Size = New System.Drawing.Size(124, 28)
        Me.placeJwwButton.TabIndex = 4
        Me.placeJwwButton.Text = "jwwに型鋼配置"
        Me.placeJwwButton.UseVisualStyleBackColor = True
        '
        'exitButton
        '
        Me.exitButton.Location = New System.Drawing.Point(297, 232)
        Me.exitButton.Name = "Button1"
        Me.exitButton.Size = New System.Drawing.Size(92, 27)
        Me.exitButton.TabIndex = 3
        Me.exitButton.Text = "配置せずに終了"
        Me.exitButton.UseVisualStyleBackColor = True
        '
        'sectionList
        '
        Me.sectionList.FormattingEnabled = True
        Me.sectionList.ItemHeight = 12
        Me.sectionList.Location = New System.Drawing.Point(162, 6)
        Me.sectionList.Name = "ListBox2"
        Me.sectionList.Size = New System.Drawing.Size(144, 148)
        Me.sectionList.TabIndex = 2
        '
        'categoryList
        '
        Me.categoryList.FormattingEnabled = True
        Me.categoryList.ItemHeight = 12
        Me.categoryList.Location = New System.Drawing.Point(312, 6)
        Me.categoryList.Name = "ListBox1"
        Me.categoryList.Size = New System.Drawing.Size(77, 196)
        Me.categoryList.TabIndex = 1
        '
        'previewPicture
        '
        Me.previewPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.previewPicture.Location = New System.Drawing.Point(6, 6)
        Me.previewPicture.Name = "PictureBox1"
        Me.previewPicture.Size = New System.Drawing.Size(150, 150)
        Me.previewPicture.TabIndex = 0
        Me.previewPicture.TabStop = False
        '
        'bhTab
        '
        Me.bhTab.Controls.Add(Me.deleteButton)
        Me.bhTab.Controls.Add(Me.addButton)
        Me.bhTab.Controls.Add(Me.changeButton)
        Me.bhTab.Controls.Add(Me.clearButton)
        Me.bhTab.Controls.Add(Me.loadDataButton)
        Me.bhTab.Controls.Add(Me.headMarkLabel)
        Me.bhTab.Controls.Add(Me.cornerRadiusBox)
        Me.bhTab.Controls.Add(Me.flangeThicknessBox)
        Me.bhTab.Controls.Add(Me.flangeWidthBox)
        Me.bhTab.Controls.Add(Me.webThicknessBox)
        Me.bhTab.Controls.Add(Me.webHeightBox)
        Me.bhTab.Controls.Add(Me.cornerRadiusLabel)
        Me.bhTab.Controls.Add(Me.flangeThicknessLabel)
        Me.bhTab.Controls.Add(Me.flangeWidthLabel)
        Me.bhTab.Controls.Add(Me.webThicknessLabel)
        Me.bhTab.Controls.Add(Me.bhList)
        Me.bhTab.Controls.Add(Me.webHeightLabel)
        Me.bhTab.Location = New System.Drawing.Point(4, 22)
        Me.bhTab.Name = "TabPage2"
        Me.bhTab.Padding = New System.Windows.Forms.Padding(3)
        Me.bhTab.Size = New System.Drawing.Size(395, 263)
        Me.bhTab.TabIndex = 1
        Me.bhTab.Text = "ＢHの管理"
        Me.bhTab.UseVisualStyleBackColor = True
        '
        'deleteButton
        '
        Me.deleteButton.Location = New System.Drawing.Point(321, 218)
        Me.deleteButton.Name = "Button11"
        Me.deleteButton.Size = New System.Drawing.Size(50, 29)
        Me.deleteButton.TabIndex = 21
        Me.deleteButton.Text = "削除"
        Me.deleteButton.UseVisualStyleBackColor = True
        '
        'addButton
        '
        Me.addButton.Location = New System.Drawing.Point(265, 218)
        Me.addButton.Name = "Button10"
        Me.addButton.Size = New System.Drawing.Size(50, 29)
        Me.addButton.TabIndex = 20
        Me.addButton.Text = "追加"
        Me.addButton.UseVisualStyleBackColor = True
        '
        'changeButton
        '
        Me.changeButton.Location = New System.Drawing.Point(211, 218)
        Me.changeButton.Name = "Button9"
        Me.changeButton.Size = New System.Drawing.Size(50, 29)
        Me.changeButton.TabIndex = 19
        Me.changeButton.Text = "変更"
        Me.changeButton.UseVisualStyleBackColor = True
        '
        'clearButton
        '
        Me.clearButton.Location = New System.Drawing.Point(321, 183)
        Me.clearButton.Name = "Button8"
        Me.clearButton.Size = New System.Drawing.Size(50, 29)
        Me.clearButton.TabIndex = 18
        Me.clearButton.Text = "クリア"
        Me.clearButton.UseVisualStyleBackColor = True
        '
        'loadDataButton
        '
        Me.loadDataButton.Location = New System.Drawing.Point(211, 183)
        Me.loadDataButton.Name = "Button7"
        Me.loadDataButton.Size = New System.Drawing.Size(104, 29)
        Me.loadDataButton.TabIndex = 17
        Me.loadDataButton.Text = "ﾃﾞｰﾀの読出し"
        Me.loadDataButton.UseVisualStyleBackColor = True
        '
        'headMarkLabel
        '
        Me.headMarkLabel.Location = New System.Drawing.Point(212, 155)
        Me.headMarkLabel.Name = "Label12"
        Me.headMarkLabel.Size = New System.Drawing.Size(159, 14)
        Me.headMarkLabel.TabIndex = 14
        Me.headMarkLabel.Text = "Label12"
        '
        'cornerRadiusBox
        '
        Me.cornerRadiusBox.Location = New System.Drawing.Point(297, 119)
        Me.cornerRadiusBox.Name = "TextBox5"
        Me.cornerRadiusBox.Size = New System.Drawing.Size(74, 19)
        Me.cornerRadiusBox.TabIndex = 13
        '
        'flangeThicknessBox
        '
        Me.flangeThicknessBox.Location = New System.Drawing.Point(297, 94)
        Me.flangeThicknessBox.Name = "TextBox4"
        Me.flangeThicknessBox.Size = New System.Drawing.Size(74, 19)
        Me.flangeThicknessBox.TabIndex = 12
        '
        'flangeWidthBox
        '
        Me.flangeWidthBox.Location = New System.Drawing.Point(297, 69)
        Me.flangeWidthBox.Name = "TextBox3"
        Me.flangeWidthBox.Size = New System.Drawing.Size(74, 19)
        Me.flangeWidthBox.TabIndex = 11
        '
        'webThicknessBox
        '
        Me.webThicknessBox.Location = New System.Drawing.Point(297, 44)
        Me.webThicknessBox.Name = "TextBox2"
        Me.webThicknessBox.Size = New System.Drawing.Size(74, 19)
        Me.webThicknessBox.TabIndex = 10
        '
        'webHeightBox
        '
        Me.webHeightBox.Location = New System.Drawing.Point(297, 19)
        Me.webHeightBox.Name = "TextBox1"
        Me.webHeightBox.Size = New System.Drawing.Size(74, 19)
        Me.webHeightBox.TabIndex = 9
        '
        'cornerRadiusLabel
        '
        Me.cornerRadiusLabel.Location = New System.Drawing.Point(209, 119)
        Me.cornerRadiusLabel.Name = "Label11"
        Me.cornerRadiusLabel.Size = New System.Drawing.Size(82, 19)
        Me.cornerRadiusLabel.TabIndex = 8
        Me.cornerRadiusLabel.Text = "５．コーナーＲ"
        '
        'flangeThicknessLabel
        '
        Me.flangeThicknessLabel.Location = New System.Drawing.Point(209, 94)
        Me.flangeThicknessLabel.Name = "Label10"
        Me.flangeThicknessLabel.Size = New System.Drawing.Size(82, 19)
        Me.flangeThicknessLabel.TabIndex = 7
        Me.flangeThicknessLabel.Text = "４．フランジ厚"
        '
        'flangeWidthLabel
        '
        Me.flangeWidthLabel.Location = New System.Drawing.Point(209, 69)
        Me.flangeWidthLabel.Name = "Label9"
        Me.flangeWidthLabel.Size = New System.Drawing.Size(82, 19)
        Me.flangeWidthLabel.TabIndex = 6
        Me.flangeWidthLabel.Text = "３．フランジ幅"
        '
        'webThicknessLabel
        '
        Me.webThicknessLabel.Location = New System.Drawing.Point(209, 44)
        Me.webThicknessLabel.Name = "Label8"
        Me.webThicknessLabel.Size = New System.Drawing.Size(82, 19)
        Me.webThicknessLabel.TabIndex = 5
        Me.webThicknessLabel.Text = "２．ウェブ厚"
        '
        'bhList
        '
        Me.bhList.FormattingEnabled = True
        Me.bhList.ItemHeight = 12
        Me.bhList.Location = New System.Drawing.Point(15, 17)
        Me.bhList.Name = "ListBox4"
        Me.bhList.Size = New System.Drawing.Size(169, 232)
        Me.bhList.TabIndex = 1
        '
        'webHeightLabel
        '
        Me.webHeightLabel.Location = New System.Drawing.Point(209, 19)
        Me.webHeightLabel.Name = "Label2"
        Me.webHeightLabel.Size = New System.Drawing.Size(82, 19)
        Me.webHeightLabel.TabIndex = 0
        Me.webHeightLabel.Text = "１．ウェブ高"
        '
        'orderTab
        '
        Me.orderTab.Controls.Add(Me.saveOrderButton)
        Me.orderTab.Controls.Add(Me.loadListButton)
        Me.orderTab.Controls.Add(Me.cancelEditButton)
        Me.orderTab.Controls.Add(Me.moveDownOrderButton)
        Me.orderTab.Controls.Add(Me.moveUpOrderButton)
        Me.orderTab.Controls.Add(Me.orderCountLabel)
        Me.orderTab.Controls.Add(Me.orderTitleLabel)
        Me.orderTab.Controls.Add(Me.orderList)
        Me.orderTab.Location = New System.Drawing.Point(4, 22)
        Me.orderTab.Name = "TabPage3"
        Me.orderTab.Padding = New System.Windows.Forms.Padding(3)
        Me.orderTab.Size = New System.Drawing.Size(395, 263)
        Me.orderTab.TabIndex = 2
        Me.orderTab.Text = "順序変更"
        Me.orderTab.UseVisualStyleBackColor = True
        '
        'saveOrderButton
        '
        Me.saveOrderButton.Location = New System.Drawing.Point(108, 201)
        Me.saveOrderButton.Name = "Button25"
        Me.saveOrderButton.Size = New System.Drawing.Size(95, 52)
        Me.saveOrderButton.TabIndex = 9
        Me.saveOrderButton.Text = "決定・保存"
        Me.saveOrderButton.UseVisualStyleBackColor = True
        '
        'loadListButton
        '
        Me.loadListButton.Location = New System.Drawing.Point(108, 25)
        Me.loadListButton.Name = "Button15"
        Me.loadListButton.Size = New System.Drawing.Size(95, 30)
        Me.loadListButton.TabIndex = 8
        Me.loadListButton.Text = "ﾘｽﾄの読出し"
        Me.loadListButton.UseVisualStyleBackColor = True
        '
        'cancelEditButton
        '
        Me.cancelEditButton.Location = New System.Drawing.Point(108, 143)
        Me.cancelEditButton.Name = "Button14"
        Me.cancelEditButton.Size = New System.Drawing.Size(95, 52)
        Me.cancelEditButton.TabIndex = 7
        Me.cancelEditButton.Text = "編集中止"
        Me.cancelEditButton.UseVisualStyleBackColor = True
        '
        'moveDownOrderButton
        '
        Me.moveDownOrderButton.Location = New System.Drawing.Point(108, 97)
        Me.moveDownOrderButton.Name = "Button13"
        Me.moveDownOrderButton.Size = New System.Drawing.Size(95, 30)
        Me.moveDownOrderButton.TabIndex = 6
        Me.moveDownOrderButton.Text = "下へ移動"
        Me.moveDownOrderButton.UseVisualStyleBackColor = True
        '
        'moveUpOrderButton
        '
        Me.moveUpOrderButton.Location = New System.Drawing.Point(108, 61)
        Me.moveUpOrderButton.Name = "Button12"
        Me.moveUpOrderButton.Size = New System.Drawing.Size(95, 30)
        Me.moveUpOrderButton.TabIndex = 5
        Me.moveUpOrderButton.Text = "上へ移動"
        Me.moveUpOrderButton.UseVisualStyleBackColor = True
        '
        'orderCountLabel
        '
        Me.orderCountLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.orderCountLabel.Location = New System.Drawing.Point(11, 239)
        Me.orderCountLabel.Name = "Label14"
        Me.orderCountLabel.Size = New System.Drawing.Size(91, 14)
        Me.orderCountLabel.TabIndex = 4
        Me.orderCountLabel.Text = "Label14"
        Me.orderCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'orderTitleLabel
        '
        Me.orderTitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.orderTitleLabel.Location = New System.Drawing.Point(14, 8)
        Me.orderTitleLabel.Name = "Label13"
        Me.orderTitleLabel.Size = New System.Drawing.Size(105, 15)
        Me.orderTitleLabel.TabIndex = 3
        Me.orderTitleLabel.Text = "部材ﾘｽﾄの並替え"
        Me.orderTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'orderList
        '
        Me.orderList.FormattingEnabled = True
        Me.orderList.ItemHeight = 12
        Me.orderList.Location = New System.Drawing.Point(13, 26)
        Me.orderList.Name = "ListBox5"
        Me.orderList.Size = New System.Drawing.Size(89, 208)
        Me.orderList.TabIndex = 0
        '
        'settingsTab
        '
        Me.settingsTab.Controls.Add(Me.settingsPicture)
        Me.settingsTab.Controls.Add(Me.wrapModeGroup)
        Me.settingsTab.Controls.Add(Me.flipPointGroup)
        Me.settingsTab.Controls.Add(Me.drawPointColorGroup)
        Me.settingsTab.Controls.Add(Me.centerLineColorGroup)
        Me.settingsTab.Controls.Add(Me.shapeColorGroup)
        Me.settingsTab.Controls.Add(Me.centerLineStyleGroup)
        Me.settingsTab.Controls.Add(Me.backColorGroup)
        Me.settingsTab.Location = New System.Drawing.Point(4, 22)
        Me.settingsTab.Name = "TabPage4"
        Me.settingsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.settingsTab.Size = New System.Drawing.Size(395, 263)
        Me.settingsTab.TabIndex = 3
        Me.settingsTab.Text = "諸設定"
        Me.settingsTab.UseVisualStyleBackColor = True
        '
        'settingsPicture
        '
        Me.settingsPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.settingsPicture.Location = New System.Drawing.Point(10, 86)
        Me.settingsPicture.Name = "PictureBox2"
        Me.settingsPicture.Size = New System.Drawing.Size(110, 80)
        Me.settingsPicture.TabIndex = 29
        Me.settingsPicture.TabStop = False
        '
        'wrapModeGroup
        '
        Me.wrapModeGroup.Controls.Add(Me.wrapNextFaceRadio)
        Me.wrapModeGroup.Controls.Add(Me.wrapSameFaceRadio)
        Me.wrapModeGroup.Location = New System.Drawing.Point(260, 16)
        Me.wrapModeGroup.Name = "GroupBox12"
        Me.wrapModeGroup.Size = New System.Drawing.Size(129, 62)
        Me.wrapModeGroup.TabIndex = 28
        Me.wrapModeGroup.TabStop = False
        Me.wrapModeGroup.Text = "ﾎﾟｲﾝﾄの折り返し動作"
        '
        'wrapNextFaceRadio
        '
        Me.wrapNextFaceRadio.AutoSize = True
        Me.wrapNextFaceRadio.Location = New System.Drawing.Point(6, 40)
        Me.wrapNextFaceRadio.Name = "RadioButton12"
        Me.wrapNextFaceRadio.Size = New System.Drawing.Size(110, 16)
        Me.wrapNextFaceRadio.TabIndex = 1
        Me.wrapNextFaceRadio.TabStop = True
        Me.wrapNextFaceRadio.Text = "次の面へ移動する"
        Me.wrapNextFaceRadio.UseVisualStyleBackColor = True
        '
        'wrapSameFaceRadio
        '
        Me.wrapSameFaceRadio.AutoSize = True
        Me.wrapSameFaceRadio.Location = New System.Drawing.Point(6, 22)
        Me.wrapSameFaceRadio.Name = "RadioButton11"
        Me.wrapSameFaceRadio.Size = New System.Drawing.Size(123, 16)
        Me.wrapSameFaceRadio.TabIndex = 0
        Me.wrapSameFaceRadio.TabStop = True
        Me.wrapSameFaceRadio.Text = "同位置面で折り返す"
        Me.wrapSameFaceRadio.UseVisualStyleBackColor = True
        '
        'flipPointGroup
        '
        Me.flipPointGroup.Controls.Add(Me.flipProductOnlyRadio)
        Me.flipPointGroup.Controls.Add(Me.flipWithProductRadio)
        Me.flipPointGroup.Location = New System.Drawing.Point(260, 99)
        Me.flipPointGroup.Name = "GroupBox11"
        Me.flipPointGroup.Size = New System.Drawing.Size(129, 62)
        Me.flipPointGroup.TabIndex = 27
        Me.flipPointGroup.TabStop = False
        Me.flipPointGroup.Text = "反転時のﾎﾟｲﾝﾄ動作"
        '
        'flipProductOnlyRadio
        '
        Me.flipProductOnlyRadio.AutoSize = True
        Me.flipProductOnlyRadio.Location = New System.Drawing.Point(6, 40)
        Me.flipProductOnlyRadio.Name = "RadioButton10"
        Me.flipProductOnlyRadio.Size = New System.Drawing.Size(92, 16)
        Me.flipProductOnlyRadio.TabIndex = 1
        Me.flipProductOnlyRadio.TabStop = True
        Me.flipProductOnlyRadio.Text = "製品のみ反転"
        Me.flipProductOnlyRadio.UseVisualStyleBackColor = True
        '
        'flipWithProductRadio
        '
        Me.flipWithProductRadio.AutoSize = True
        Me.flipWithProductRadio.Location = New System.Drawing.Point(6, 22)
        Me.flipWithProductRadio.Name = "RadioButton9"
        Me.flipWithProductRadio.Size = New System.Drawing.Size(112, 16)
        Me.flipWithProductRadio.TabIndex = 0
        Me.flipWithProductRadio.TabStop = True
        Me.flipWithProductRadio.Text = "製品と同時に反転"
        Me.flipWithProductRadio.UseVisualStyleBackColor = True
        '
        'drawPointColorGroup
        '
        Me.drawPointColorGroup.Controls.Add(Me.drawPointChangeButton)
        Me.drawPointColorGroup.Controls.Add(Me.drawPointDefaultButton)
        Me.drawPointColorGroup.Location = New System.Drawing.Point(135, 186)
        Me.drawPointColorGroup.Name = "GroupBox10"
        Me.drawPointColorGroup.Size = New System.Drawing.Size(109, 62)
        Me.drawPointColorGroup.TabIndex = 26
        Me.drawPointColorGroup.TabStop = False
        Me.drawPointColorGroup.Text = "作図ﾎﾟｲﾝﾄの色"
        '
        'drawPointChangeButton
        '
        Me.drawPointChangeButton.Location = New System.Drawing.Point(9, 22)
        Me.drawPointChangeButton.Name = "Button24"
        Me.drawPointChangeButton.Size = New System.Drawing.Size(41, 34)
        Me.drawPointChangeButton.TabIndex = 1
        Me.drawPointChangeButton.Text = "変更"
        Me.drawPointChangeButton.UseVisualStyleBackColor = True
        '
        'drawPointDefaultButton
        '
        Me.drawPointDefaultButton.Location = New System.Drawing.Point(58, 22)
        Me.drawPointDefaultButton.Name = "Button23"
        Me.drawPointDefaultButton.Size = New System.Drawing.Size(41, 34)
        Me.drawPointDefaultButton.TabIndex = 0
        Me.drawPointDefaultButton.Text = "標準"
        Me.drawPointDefaultButton.UseVisualStyleBackColor = True
        '
        'centerLineColorGroup
        '
        Me.centerLineColorGroup.Controls.Add(Me.centerLineChangeButton)
        Me.centerLineColorGroup.Controls.Add(Me.centerLineDefaultButton)
        Me.centerLineColorGroup.Location = New System.Drawing.Point(135, 16)
        Me.centerLineColorGroup.Name = "GroupBox9"
        Me.centerLineColorGroup.Size = New System.Drawing.Size(109, 62)
        Me.centerLineColorGroup.TabIndex = 25
        Me.centerLineColorGroup.TabStop = False
        Me.centerLineColorGroup.Text = "中心線の色"
        '
        'centerLineChangeButton
        '
        Me.centerLineChangeButton.Location = New System.Drawing.Point(9, 22)
        Me.centerLineChangeButton.Name = "Button22"
        Me.centerLineChangeButton.Size = New System.Drawing.Size(41, 34)
        Me.centerLineChangeButton.TabIndex = 1
        Me.centerLineChangeButton.Text = "変更"
        Me.centerLineChangeButton.UseVisualStyleBackColor = True
        '
        'centerLineDefaultButton
        '
        Me.centerLineDefaultButton.Location = New System.Drawing.Point(58, 22)
        Me.centerLineDefaultButton.Name = "Button21"
        Me.centerLineDefaultButton.Size = New System.Drawing.Size(41, 34)
        Me.centerLineDefaultButton.TabIndex = 0
        Me.centerLineDefaultButton.Text = "標準"
        Me.centerLineDefaultButton.UseVisualStyleBackColor = True
        '
        'shapeColorGroup
        '
        Me.shapeColorGroup.Controls.Add(Me.shapeChangeButton)
        Me.shapeColorGroup.Controls.Add(Me.shapeDefaultButton)
        Me.shapeColorGroup.Location = New System.Drawing.Point(135, 99)
        Me.shapeColorGroup.Name = "GroupBox8"
        Me.shapeColorGroup.Size = New System.Drawing.Size(109, 62)
        Me.shapeColorGroup.TabIndex = 24
        Me.shapeColorGroup.TabStop = False
        Me.shapeColorGroup.Text = "型鋼の形状の色"
        '
        'shapeChangeButton
        '
        Me.shapeChangeButton.Location = New System.Drawing.Point(9, 22)
        Me.shapeChangeButton.Name = "Button20"
        Me.shapeChangeButton.Size = New System.Drawing.Size(41, 34)
        Me.shapeChangeButton.TabIndex = 1
        Me.shapeChangeButton.Text = "変更"
        Me.shapeChangeButton.UseVisualStyleBackColor = True
        '
        'shapeDefaultButton
        '
        Me.shapeDefaultButton.Location = New System.Drawing.Point(58, 22)
        Me.shapeDefaultButton.Name = "Button19"
        Me.shapeDefaultButton.Size = New System.Drawing.Size(41, 34)
        Me.shapeDefaultButton.TabIndex = 0
        Me.shapeDefaultButton.Text = "標準"
        Me.shapeDefaultButton.UseVisualStyleBackColor = True
        '
        'centerLineStyleGroup
        '
        Me.centerLineStyleGroup.Controls.Add(Me.centerStyle2Radio)
        Me.centerLineStyleGroup.Controls.Add(Me.centerStyle1Radio)
        Me.centerLineStyleGroup.Location = New System.Drawing.Point(10, 177)
        Me.centerLineStyleGroup.Name = "GroupBox7"
        Me.centerLineStyleGroup.Size = New System.Drawing.Size(110, 71)
        Me.centerLineStyleGroup.TabIndex = 21
        Me.centerLineStyleGroup.TabStop = False
        Me.centerLineStyleGroup.Text = "jww中心線の線種"
        '
        'centerStyle2Radio
        '
        Me.centerStyle2Radio.AutoSize = True
        Me.centerStyle2Radio.Location = New System.Drawing.Point(9, 47)
        Me.centerStyle2Radio.Name = "RadioButton8"
        Me.centerStyle2Radio.Size = New System.Drawing.Size(85, 16)
        Me.centerStyle2Radio.TabIndex = 1
        Me.centerStyle2Radio.TabStop = True
        Me.centerStyle2Radio.Text = "一点鎖２ (6)"
        Me.centerStyle2Radio.UseVisualStyleBackColor = True
        '
        'centerStyle1Radio
        '
        Me.centerStyle1Radio.AutoSize = True
        Me.centerStyle1Radio.Location = New System.Drawing.Point(9, 25)
        Me.centerStyle1Radio.Name = "RadioButton7"
        Me.centerStyle1Radio.Size = New System.Drawing.Size(85, 16)
        Me.centerStyle1Radio.TabIndex = 0
        Me.centerStyle1Radio.TabStop = True
        Me.centerStyle1Radio.Text = "一点鎖１ (5)"
        Me.centerStyle1Radio.UseVisualStyleBackColor = True
        '
        'backColorGroup
        '
        Me.backColorGroup.Controls.Add(Me.backColorDefaultButton)
        Me.backColorGroup.Controls.Add(Me.backColorChangeButton)
        Me.backColorGroup.Location = New System.Drawing.Point(10, 16)
        Me.backColorGroup.Name = "GroupBox6"
        Me.backColorGroup.Size = New System.Drawing.Size(110, 62)
        Me.backColorGroup.TabIndex = 20
        Me.backColorGroup.TabStop = False
        Me.backColorGroup.Text = "背景色"
        '
        'backColorDefaultButton
        '
        Me.backColorDefaultButton.Location = New System.Drawing.Point(58, 22)
        Me.backColorDefaultButton.Name = "Button6"
        Me.backColorDefaultButton.Size = New System.Drawing.Size(41, 34)
        Me.backColorDefaultButton.TabIndex = 19
        Me.backColorDefaultButton.Text = "標準"
        Me.backColorDefaultButton.UseVisualStyleBackColor = True
        '
        'backColorChangeButton
        '
        Me.backColorChangeButton.Location = New System.Drawing.Point(9, 22)
        Me.backColorChangeButton.Name = "Button5"
        Me.backColorChangeButton.Size = New System.Drawing.Size(41, 34)
        Me.backColorChangeButton.TabIndex = 18
        Me.backColorChangeButton.Text = "変更"
        Me.backColorChangeButton.UseVisualStyleBackColor = True
        '
        'testTab
        '
        Me.testTab.Controls.Add(Me.testFileLabel)
        Me.testTab.Controls.Add(Me.testList)
        Me.testTab.Location = New System.Drawing.Point(4, 22)
        Me.testTab.Name = "TabPage5"
        Me.testTab.Padding = New System.Windows.Forms.Padding(3)
        Me.testTab.Size = New System.Drawing.Size(395, 263)
        Me.testTab.TabIndex = 4
        Me.testTab.Text = "各種試験"
        Me.testTab.UseVisualStyleBackColor = True
        '
        'testFileLabel
        '
        Me.testFileLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.testFileLabel.Location = New System.Drawing.Point(13, 246)
        Me.testFileLabel.Name = "Label7"
        Me.testFileLabel.Size = New System.Drawing.Size(209, 20)
        Me.testFileLabel.TabIndex = 5
        Me.testFileLabel.Text = "『jwc_temp.txt』 の内容です．"
        '
        'testList
        '
        Me.testList.FormattingEnabled = True
        Me.testList.ItemHeight = 12
        Me.testList.Location = New System.Drawing.Point(15, 18)
        Me.testList.Name = "ListBox3"
        Me.testList.Size = New System.Drawing.Size(361, 220)
        Me.testList.TabIndex = 0
        '
        'aboutTab
        '
        Me.aboutTab.Controls.Add(Me.urlBox)
        Me.aboutTab.Controls.Add(Me.requirementBox)
        Me.aboutTab.Controls.Add(Me.authorLink)
        Me.aboutTab.Controls.Add(Me.requirementsLabel)
        Me.aboutTab.Controls.Add(Me.historyBox)
        Me.aboutTab.Controls.Add(Me.historyButton)
        Me.aboutTab.Controls.Add(Me.copyrightButton)
        Me.aboutTab.Location = New System.Drawing.Point(4, 22)
        Me.aboutTab.Name = "TabPage6"
        Me.aboutTab.Padding = New System.Windows.Forms.Padding(3)
        Me.aboutTab.Size = New System.Drawing.Size(395, 263)
        Me.aboutTab.TabIndex = 5
        Me.aboutTab.Text = "jww型鋼配置"
        Me.aboutTab.UseVisualStyleBackColor = True
        '
        'urlBox
        '
        Me.urlBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.urlBox.Location = New System.Drawing.Point(16, 237)
        Me.urlBox.Name = "TextBox8"
        Me.urlBox.Size = New System.Drawing.Size(363, 19)
        Me.urlBox.TabIndex = 32
        Me.urlBox.Text = "http://www.microsoft.com/ja-jp/download/details.aspx?id=25150"
        '
        'requirementBox
        '
        Me.requirementBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.requirementBox.Location = New System.Drawing.Point(16, 214)
        Me.requirementBox.Name = "TextBox7"
        Me.requirementBox.Size = New System.Drawing.Size(363, 19)
        Me.requirementBox.TabIndex = 31
        Me.requirementBox.Text = "Microsoft .NET Framework 3.5 Service Pack 1 (フル パッケージ)"
        '
        'authorLink
        '
        Me.authorLink.AutoSize = True
        Me.authorLink.LinkArea = New System.Windows.Forms.LinkArea(10, 4)
        Me.authorLink.Location = New System.Drawing.Point(208, 27)
        Me.authorLink.Name = "LinkLabel1"
        Me.authorLink.Size = New System.Drawing.Size(143, 17)
        Me.authorLink.TabIndex = 30
        Me.authorLink.TabStop = True
        Me.authorLink.Text = "作者へのご連絡は、 こちらへ"
        Me.authorLink.UseCompatibleTextRendering = True
        '
        'requirementsLabel
        '
        Me.requirementsLabel.AutoSize = True
        Me.requirementsLabel.Location = New System.Drawing.Point(18, 198)
        Me.requirementsLabel.Name = "Label15"
        Me.requirementsLabel.Size = New System.Drawing.Size(212, 12)
        Me.requirementsLabel.TabIndex = 29
        Me.requirementsLabel.Text = "jww型鋼配置には以下のソフトが必要です。"
        '
        'historyBox
        '
        Me.historyBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.historyBox.Location = New System.Drawing.Point(16, 51)
        Me.historyBox.Multiline = True
        Me.historyBox.Name = "TextBox6"
        Me.historyBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.historyBox.Size = New System.Drawing.Size(363, 142)
        Me.historyBox.TabIndex = 28
        '
        'historyButton
        '
        Me.historyButton.Location = New System.Drawing.Point(114, 16)
        Me.historyButton.Name = "Button17"
        Me.historyButton.Size = New System.Drawing.Size(74, 29)
        Me.historyButton.TabIndex = 27
        Me.historyButton.Text = "改変履歴"
        Me.historyButton.UseVisualStyleBackColor = True
        '
        'copyrightButton
        '
        Me.copyrightButton.Location = New System.Drawing.Point(16, 16)
        Me.copyrightButton.Name = "Button16"
        Me.copyrightButton.Size = New System.Drawing.Size(92, 29)
        Me.copyrightButton.TabIndex = 26
        Me.copyrightButton.Text = "jww型鋼配置"
        Me.copyrightButton.UseVisualStyleBackColor = True
        '
        'DrawingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 312)
        Me.Controls.Add(Me.tabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "あははっ　簡単!!　jww型鋼配置　2013年1月17日版"
        Me.tabControl.ResumeLayout(False)
        Me.placementTab.ResumeLayout(False)
        Me.placementTab.PerformLayout()
        Me.lineTypeGroup.ResumeLayout(False)
        Me.lineTypeGroup.PerformLayout()
        Me.leftRightGroup.ResumeLayout(False)
        Me.leftRightGroup.PerformLayout()
        Me.upDownGroup.ResumeLayout(False)
        Me.upDownGroup.PerformLayout()
        Me.centerGroup.ResumeLayout(False)
        Me.centerGroup.PerformLayout()
        CType(Me.previewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bhTab.ResumeLayout(False)
        Me.bhTab.PerformLayout()
        Me.orderTab.ResumeLayout(False)
        Me.settingsTab.ResumeLayout(False)
        CType(Me.settingsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wrapModeGroup.ResumeLayout(False)
        Me.wrapModeGroup.PerformLayout()
        Me.flipPointGroup.ResumeLayout(False)
        Me.flipPointGroup.PerformLayout()
        Me.drawPointColorGroup.ResumeLayout(False)
        Me.centerLineColorGroup.ResumeLayout(False)
        Me.shapeColorGroup.ResumeLayout(False)
        Me.centerLineStyleGroup.ResumeLayout(False)
        Me.centerLineStyleGroup.PerformLayout()
        Me.backColorGroup.ResumeLayout(False)
        Me.testTab.ResumeLayout(False)
        Me.aboutTab.ResumeLayout(False)
        Me.aboutTab.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
