<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrawingForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents placementTab As System.Windows.Forms.TabPage
    Friend WithEvents bhTab As System.Windows.Forms.TabPage
    Friend WithEvents orderTab As System.Windows.Forms.TabPage
    Friend WithEvents settingsTab As System.Windows.Forms.TabPage
    Friend WithEvents testTab As System.Windows.Forms.TabPage
    Friend WithEvents aboutTab As System.Windows.Forms.TabPage
    Friend WithEvents sectionList As System.Windows.Forms.ListBox
    Friend WithEvents categoryList As System.Windows.Forms.ListBox
    Friend WithEvents previewPicture As System.Windows.Forms.PictureBox
    Friend WithEvents moveRightButton As System.Windows.Forms.Button
    Friend WithEvents moveDownButton As System.Windows.Forms.Button
    Friend WithEvents placeJwwButton As System.Windows.Forms.Button
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents lineTypeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents leftRightGroup As System.Windows.Forms.GroupBox
    Friend WithEvents upDownGroup As System.Windows.Forms.GroupBox
    Friend WithEvents centerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents useJwwLineAttrCheck As System.Windows.Forms.CheckBox
    Friend WithEvents centerCheck As System.Windows.Forms.CheckBox
    Friend WithEvents sectionNumberLabel As System.Windows.Forms.Label
    Friend WithEvents categoryCountLabel As System.Windows.Forms.Label
    Friend WithEvents centerPresenceLabel As System.Windows.Forms.Label
    Friend WithEvents webHeightLabel As System.Windows.Forms.Label
    Friend WithEvents bhList As System.Windows.Forms.ListBox
    Friend WithEvents testList As System.Windows.Forms.ListBox
    Friend WithEvents cornerRadiusBox As System.Windows.Forms.TextBox
    Friend WithEvents flangeThicknessBox As System.Windows.Forms.TextBox
    Friend WithEvents flangeWidthBox As System.Windows.Forms.TextBox
    Friend WithEvents webThicknessBox As System.Windows.Forms.TextBox
    Friend WithEvents webHeightBox As System.Windows.Forms.TextBox
    Friend WithEvents cornerRadiusLabel As System.Windows.Forms.Label
    Friend WithEvents flangeThicknessLabel As System.Windows.Forms.Label
    Friend WithEvents flangeWidthLabel As System.Windows.Forms.Label
    Friend WithEvents webThicknessLabel As System.Windows.Forms.Label
    Friend WithEvents testFileLabel As System.Windows.Forms.Label
    Friend WithEvents headMarkLabel As System.Windows.Forms.Label
    Friend WithEvents deleteButton As System.Windows.Forms.Button
    Friend WithEvents addButton As System.Windows.Forms.Button
    Friend WithEvents changeButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents loadDataButton As System.Windows.Forms.Button
    Friend WithEvents loadListButton As System.Windows.Forms.Button
    Friend WithEvents cancelEditButton As System.Windows.Forms.Button
    Friend WithEvents moveDownOrderButton As System.Windows.Forms.Button
    Friend WithEvents moveUpOrderButton As System.Windows.Forms.Button
    Friend WithEvents orderCountLabel As System.Windows.Forms.Label
    Friend WithEvents orderTitleLabel As System.Windows.Forms.Label
    Friend WithEvents orderList As System.Windows.Forms.ListBox
    Friend WithEvents centerLineStyleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents backColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents backColorDefaultButton As System.Windows.Forms.Button
    Friend WithEvents backColorChangeButton As System.Windows.Forms.Button
    Friend WithEvents wrapModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents flipPointGroup As System.Windows.Forms.GroupBox
    Friend WithEvents drawPointColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents centerLineColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents shapeColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents historyButton As System.Windows.Forms.Button
    Friend WithEvents copyrightButton As System.Windows.Forms.Button
    Friend WithEvents centerLineChangeButton As System.Windows.Forms.Button
    Friend WithEvents centerLineDefaultButton As System.Windows.Forms.Button
    Friend WithEvents shapeChangeButton As System.Windows.Forms.Button
    Friend WithEvents shapeDefaultButton As System.Windows.Forms.Button
    Friend WithEvents saveOrderButton As System.Windows.Forms.Button
    Friend WithEvents drawPointChangeButton As System.Windows.Forms.Button
    Friend WithEvents drawPointDefaultButton As System.Windows.Forms.Button
    Friend WithEvents settingsPicture As System.Windows.Forms.PictureBox
    Friend WithEvents leftRightFlipRadio As System.Windows.Forms.RadioButton
    Friend WithEvents leftRightNormalRadio As System.Windows.Forms.RadioButton
    Friend WithEvents upDownFlipRadio As System.Windows.Forms.RadioButton
    Friend WithEvents upDownNormalRadio As System.Windows.Forms.RadioButton
    Friend WithEvents lineColorCombo As System.Windows.Forms.ComboBox
    Friend WithEvents lineTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents wrapNextFaceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents wrapSameFaceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents flipProductOnlyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents flipWithProductRadio As System.Windows.Forms.RadioButton
    Friend WithEvents centerStyle2Radio As System.Windows.Forms.RadioButton
    Friend WithEvents centerStyle1Radio As System.Windows.Forms.RadioButton
    Friend WithEvents historyBox As System.Windows.Forms.TextBox
    Friend WithEvents lineTypeLabel As System.Windows.Forms.Label
    Friend WithEvents lineColorLabel As System.Windows.Forms.Label
    Friend WithEvents urlBox As System.Windows.Forms.TextBox
    Friend WithEvents requirementBox As System.Windows.Forms.TextBox
    Friend WithEvents authorLink As System.Windows.Forms.LinkLabel
    Friend WithEvents requirementsLabel As System.Windows.Forms.Label
    Friend WithEvents colorDialog As System.Windows.Forms.ColorDialog

End Class
