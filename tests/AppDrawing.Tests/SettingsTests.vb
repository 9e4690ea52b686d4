''' <summary>The colours of the 諸設定 tab.</summary>
Public Class SettingsTests
    ''' <summary>Each 標準 puts its colour back, on the settings preview and the section preview.</summary>
    <Fact>
    Public Sub DefaultButtonsRecolourBothPreviews()
        Dim folder As String = NewDataFolder()
        ' Pointing ﾌｫﾙﾀﾞ at this folder keeps the start-up from resetting the saved settings to
        ' their defaults, so the gray set below is the colour that gets loaded.
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        For Each key As String In {"背景色", "中心線の色", "型鋼の形状の色", "作図ﾎﾟｲﾝﾄの色"}
            ' 8421504 is the Win32 value of Color.Gray, which the section preview must no longer
            ' show once every 標準 has been clicked.
            SetCondition("諸条件.DAT", key, "8421504")
        Next
        Dim f As DrawingForm = StartForm()
        Try
            f.tabControl.SelectedIndex = 3
            f.backColorDefaultButton.PerformClick()
            f.centerLineDefaultButton.PerformClick()
            f.shapeDefaultButton.PerformClick()
            f.drawPointDefaultButton.PerformClick()
            ' 4322629 is also the background that a reset start gives in StartTests.
            Dim back As Color = ColorTranslator.FromWin32(4322629)
            Assert.Equal(back, f.previewPicture.BackColor)
            Assert.Equal(back, f.settingsPicture.BackColor)
            Dim settings As Bitmap = Preview(f, f.settingsPicture)
            f.tabControl.SelectedIndex = 0
            Dim section As Bitmap = Preview(f)
            For Each c As Color In {Color.Black, Color.Red, Color.Blue}
                Assert.True(Pixels(settings, c) > 10, c.ToString())
                Assert.True(Pixels(section, c) > 10, c.ToString())
            Next
            ' No gray left shows that the section preview was redrawn in the new colours, not kept
            ' as it was drawn at start.
            Assert.Equal(0, Pixels(section, Color.Gray))
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>背景色 変更 takes the colour picked in the colour dialog, and it is saved.</summary>
    <Fact>
    Public Sub ChangeTakesTheColourPickedInTheDialog()
        Dim folder As String = NewDataFolder()
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        Dim picked As Boolean = False
        ' RunProgram calls this about once a second until the program ends, so picked makes the
        ' dialog clicks happen only once, and every call presses 配置せずに終了, which ends the program
        ' and saves the settings.
        RunProgram(Sub()
                       If Not picked Then
                           Click(205, 21)
                           Click(57, 85)
                           Threading.Thread.Sleep(1500)
                           Click(201, 177)
                           Click(223, 403)
                           Click(33, 21)
                           picked = True
                       End If
                       Click(359, 279)
                   End Sub)
        ' The picked colour is saved as 255, the Win32 value that StartTests shows as a red
        ' background.
        Assert.Contains("""背景色=255""", ReadLines("諸設定/諸条件.DAT"))
    End Sub
End Class
