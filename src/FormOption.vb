' Lets the user edit the settings held in the shared htConfig table through checkboxes, color
' labels and text boxes. Load copies each key into its control, turning stored colors into Color
' values with fncColorHexVb. The color pickers, file dialogs and the three default buttons then
' change only the controls. Nothing reaches htConfig until OK, which reads every control back,
' clamps the numbers, drops file paths that do not exist, converts colors with fncColorVbHex, and
' then calls subReflectIni and subSaveConfig in that order. Cancel closes the form and leaves
' htConfig untouched.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Public Class FormOption

	''' <summary>
	''' Flags are stored as numbers, and a box is checked only when its value equals 1, so 0, 2 or
	''' any other number leaves it unchecked.
	''' </summary>
	Private Sub FormOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		chkMaximize.Checked = False
		If htConfig.Item("Maxmize") = 1 Then
			chkMaximize.Checked = True
		End If

		chkTasktray.Checked = False
		If htConfig.Item("TaskTray") = 1 Then
			chkTasktray.Checked = True
		End If

		lblResColor1.BackColor = fncColorHexVb(htConfig.Item("ResColor1"))
		lblResColor2.BackColor = fncColorHexVb(htConfig.Item("ResColor2"))
		lblResColor3.BackColor = fncColorHexVb(htConfig.Item("ResColor3"))
		' ResLinks and FilterLinks are shown exactly as stored; their 1 to 100 range is enforced
		' only when OK is pressed.
		txtResLinks.Text = htConfig.Item("ResLinks")
		txtFilterLinks.Text = htConfig.Item("FilterLinks")

		chkBrowserFlag.Checked = False
		If htConfig.Item("BrowserFlag") = 1 Then
			chkBrowserFlag.Checked = True
		End If
		txtBrowserPath.Text = htConfig.Item("BrowserPath")
		txtBrowserArg.Text = htConfig.Item("BrowserArg")
		' Setting Checked raises CheckedChanged only when the value actually changes, so this
		' block sets the enabled state directly for the case where no event fired.
		If chkBrowserFlag.Checked Then
			txtBrowserPath.Enabled = True
			txtBrowserArg.Enabled = True
			btnBrowserPath.Enabled = True
		Else
			txtBrowserPath.Enabled = False
			txtBrowserArg.Enabled = False
			btnBrowserPath.Enabled = False
		End If

        lblLetterColor.BackColor = fncColorHexVb(htConfig.Item("LetterColor"))
        lblLinkColor.BackColor = fncColorHexVb(htConfig.Item("LinkColor"))
		lblNameColor.BackColor = fncColorHexVb(htConfig.Item("NameColor"))
		lblTitleColor.BackColor = fncColorHexVb(htConfig.Item("TitleColor"))
		lblBGColor.BackColor = fncColorHexVb(htConfig.Item("BgColor"))
		lblPopupColor.BackColor = fncColorHexVb(htConfig.Item("PopupColor"))
		' The font size is shown raw here; OK clamps it to the range 8 to 100.
		txtFontSize.Text = htConfig.Item("FontSize")
		chkBgImageFlag.Checked = False
		If htConfig.Item("BgImageFlag") = 1 Then
			chkBgImageFlag.Checked = True
		End If
		txtBgImagePath.Text = htConfig.Item("BgImagePath")
		' The same direct enabling is needed here as for the browser fields, because
		' chkBgImageFlag_CheckedChanged may not fire.
		If chkBgImageFlag.Checked Then
			txtBgImagePath.Enabled = True
			btnBgImagePath.Enabled = True
		Else
			txtBgImagePath.Enabled = False
			btnBgImagePath.Enabled = False
		End If

		chkTab1Image.Checked = False
		If htConfig.Item("Tab1Image") = 1 Then
			chkTab1Image.Checked = True
		End If
		chkTab1Movie.Checked = False
		If htConfig.Item("Tab1Movie") = 1 Then
			chkTab1Movie.Checked = True
		End If
		chkTab2Image.Checked = False
		If htConfig.Item("Tab2Image") = 1 Then
			chkTab2Image.Checked = True
		End If
		chkTab2Movie.Checked = False
		If htConfig.Item("Tab2Movie") = 1 Then
			chkTab2Movie.Checked = True
		End If
	End Sub

	''' <summary>
	''' Each flag key is first reset to 0 and then raised to 1 only if its box is checked, so a
	''' cleared box always stores 0 whatever was there before.
	''' </summary>
	Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
		htConfig.Item("Maxmize") = 0
		If chkMaximize.Checked = True Then
			htConfig.Item("Maxmize") = 1
		End If

		htConfig.Item("TaskTray") = 0
		If chkTasktray.Checked = True Then
			htConfig.Item("TaskTray") = 1
		End If

		htConfig.Item("ResColor1") = fncColorVbHex(lblResColor1.BackColor)
		htConfig.Item("ResColor2") = fncColorVbHex(lblResColor2.BackColor)
		htConfig.Item("ResColor3") = fncColorVbHex(lblResColor3.BackColor)
		' Val reads only the leading number and gives 0 for text that does not start with one. For
		' example, "abc" or "0" stores 1, "250" stores 100, and "12abc" stores 12.
		If Val(txtResLinks.Text) < 1 Then
			htConfig.Item("ResLinks") = 1
		ElseIf Val(txtResLinks.Text) > 100 Then
			htConfig.Item("ResLinks") = 100
		Else
			htConfig.Item("ResLinks") = Val(txtResLinks.Text)
		End If
		If Val(txtFilterLinks.Text) < 1 Then
			htConfig.Item("FilterLinks") = 1
		ElseIf Val(txtFilterLinks.Text) > 100 Then
			htConfig.Item("FilterLinks") = 100
		Else
			htConfig.Item("FilterLinks") = Val(txtFilterLinks.Text)
		End If

		htConfig.Item("BrowserFlag") = 0
		If chkBrowserFlag.Checked = True Then
			htConfig.Item("BrowserFlag") = 1
		End If
		' This check runs after the flag is set from the checkbox, so a missing or empty path
		' forces BrowserFlag back to 0 even when the box is checked. Swapping the two steps would
		' let a checked box survive with no path.
		If System.IO.File.Exists(txtBrowserPath.Text) Then
			htConfig.Item("BrowserPath") = txtBrowserPath.Text
		Else
			htConfig.Item("BrowserFlag") = 0
			htConfig.Item("BrowserPath") = ""
		End If
		' The argument text is saved whether or not the path passed the check.
		htConfig.Item("BrowserArg") = txtBrowserArg.Text

        htConfig.Item("LetterColor") = fncColorVbHex(lblLetterColor.BackColor)
        htConfig.Item("LinkColor") = fncColorVbHex(lblLinkColor.BackColor)
		htConfig.Item("NameColor") = fncColorVbHex(lblNameColor.BackColor)
		htConfig.Item("TitleColor") = fncColorVbHex(lblTitleColor.BackColor)
		htConfig.Item("BgColor") = fncColorVbHex(lblBGColor.BackColor)
		htConfig.Item("PopupColor") = fncColorVbHex(lblPopupColor.BackColor)
		' For example, "5" stores 8, "120" stores 100, and an empty box gives Val 0, which stores
		' 8.
		If Val(txtFontSize.Text) < 8 Then
			htConfig.Item("FontSize") = 8
		ElseIf Val(txtFontSize.Text) > 100 Then
			htConfig.Item("FontSize") = 100
		Else
			htConfig.Item("FontSize") = Val(txtFontSize.Text)
		End If
		htConfig.Item("BgImageFlag") = 0
		If chkBgImageFlag.Checked = True Then
			htConfig.Item("BgImageFlag") = 1
		End If
		' As with the browser path, a path that does not exist clears the flag set just above and
		' empties the stored path.
		If System.IO.File.Exists(txtBgImagePath.Text) Then
			htConfig.Item("BgImagePath") = txtBgImagePath.Text
		Else
			htConfig.Item("BgImageFlag") = 0
			htConfig.Item("BgImagePath") = ""
		End If

		htConfig.Item("Tab1Image") = 0
		If chkTab1Image.Checked = True Then
			htConfig.Item("Tab1Image") = 1
		End If
		htConfig.Item("Tab1Movie") = 0
		If chkTab1Movie.Checked = True Then
			htConfig.Item("Tab1Movie") = 1
		End If
		htConfig.Item("Tab2Image") = 0
		If chkTab2Image.Checked = True Then
			htConfig.Item("Tab2Image") = 1
		End If
		htConfig.Item("Tab2Movie") = 0
		If chkTab2Movie.Checked = True Then
			htConfig.Item("Tab2Movie") = 1
		End If

		' Every key is written before subReflectIni and subSaveConfig run. The form closes first,
		' and then the message box tells the user that the settings take effect after the
		' application restarts.
		subReflectIni()
		subSaveConfig()
		Me.Close()
		MsgBox("アプリケーションを再起動すると設定が反映されます", MsgBoxStyle.OkOnly, "オプション")
	End Sub

	''' <summary>
	''' Whatever was changed on the form is simply discarded, because only btnOk_Click copies values
	''' into htConfig.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' A new ColorDialog opens each time, and it is not seeded with the label's current color. The
	''' label's BackColor is the only place the picked color is kept until btnOk_Click reads it, so
	''' cancelling the dialog keeps the earlier color.
	''' </summary>
	Private Sub lblResColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblResColor1.Click
		Dim clr1 As New ColorDialog()
		If clr1.ShowDialog() = DialogResult.OK Then
			lblResColor1.BackColor = clr1.Color
		End If
	End Sub

	Private Sub lblResColor2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblResColor2.Click
		Dim clr2 As New ColorDialog()
		If clr2.ShowDialog() = DialogResult.OK Then
			lblResColor2.BackColor = clr2.Color
		End If
	End Sub

	Private Sub lblResColor3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblResColor3.Click
		Dim clr3 As New ColorDialog()
		If clr3.ShowDialog() = DialogResult.OK Then
			lblResColor3.BackColor = clr3.Color
		End If
	End Sub

    ''' <summary>
    ''' The display color labels use the same pattern: BackColor holds the choice until OK converts
    ''' it with fncColorVbHex.
    ''' </summary>
    Private Sub lblLetterColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLetterColor.Click
        Dim clr1 As New ColorDialog()
        If clr1.ShowDialog() = DialogResult.OK Then
            lblLetterColor.BackColor = clr1.Color
        End If
    End Sub

    Private Sub lblLinkColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLinkColor.Click
        Dim clr2 As New ColorDialog()
        If clr2.ShowDialog() = DialogResult.OK Then
            lblLinkColor.BackColor = clr2.Color
        End If
    End Sub

    Private Sub lblNameColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNameColor.Click
        Dim clr3 As New ColorDialog()
        If clr3.ShowDialog() = DialogResult.OK Then
            lblNameColor.BackColor = clr3.Color
        End If
    End Sub

	Private Sub lblTitleColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitleColor.Click
		Dim clr2 As New ColorDialog()
		If clr2.ShowDialog() = DialogResult.OK Then
			lblTitleColor.BackColor = clr2.Color
		End If
	End Sub

	Private Sub lblBGColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBGColor.Click
		Dim clr3 As New ColorDialog()
		If clr3.ShowDialog() = DialogResult.OK Then
			lblBGColor.BackColor = clr3.Color
		End If
	End Sub

	Private Sub lblPopupColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPopupColor.Click
		Dim clr3 As New ColorDialog()
		If clr3.ShowDialog() = DialogResult.OK Then
			lblPopupColor.BackColor = clr3.Color
		End If
	End Sub

	''' <summary>
	''' Restores from htDefault only the window, response color, link count and browser controls.
	''' Setting chkBrowserFlag.Checked raises CheckedChanged when the value changes, and that
	''' updates the browser fields' enabled state.
	''' </summary>
	Private Sub btnDefault1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault1.Click
		chkMaximize.Checked = False
		If htDefault.Item("Maxmize") = 1 Then
			chkMaximize.Checked = True
		End If

		chkTasktray.Checked = False
		If htDefault.Item("TaskTray") = 1 Then
			chkTasktray.Checked = True
		End If

		lblResColor1.BackColor = fncColorHexVb(htDefault.Item("ResColor1"))
		lblResColor2.BackColor = fncColorHexVb(htDefault.Item("ResColor2"))
		lblResColor3.BackColor = fncColorHexVb(htDefault.Item("ResColor3"))
		txtResLinks.Text = htDefault.Item("ResLinks")
		txtFilterLinks.Text = htDefault.Item("FilterLinks")

		chkBrowserFlag.Checked = False
		If htDefault.Item("BrowserFlag") = 1 Then
			chkBrowserFlag.Checked = True
		End If
		txtBrowserPath.Text = htDefault.Item("BrowserPath")
		txtBrowserArg.Text = htDefault.Item("BrowserArg")
	End Sub

	''' <summary>
	''' Restores the display colors, font size and background image controls from htDefault. A
	''' change to chkBgImageFlag re-enables or disables its path controls through
	''' chkBgImageFlag_CheckedChanged.
	''' </summary>
	Private Sub btnDefault2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault2.Click
        lblLetterColor.BackColor = fncColorHexVb(htDefault.Item("LetterColor"))
        lblLinkColor.BackColor = fncColorHexVb(htDefault.Item("LinkColor"))
		lblNameColor.BackColor = fncColorHexVb(htDefault.Item("NameColor"))
		lblTitleColor.BackColor = fncColorHexVb(htDefault.Item("TitleColor"))
		lblBGColor.BackColor = fncColorHexVb(htDefault.Item("BgColor"))
		lblPopupColor.BackColor = fncColorHexVb(htDefault.Item("PopupColor"))
		txtFontSize.Text = htDefault.Item("FontSize")
		chkBgImageFlag.Checked = False
		If htDefault.Item("BgImageFlag") = 1 Then
			chkBgImageFlag.Checked = True
		End If
		txtBgImagePath.Text = htDefault.Item("BgImagePath")
	End Sub

	''' <summary>
	''' Restores only the four Tab flags. Like the other default buttons, it changes the controls
	''' only, so the defaults are saved only if OK is pressed.
	''' </summary>
	Private Sub btnDefault3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault3.Click
		chkTab1Image.Checked = False
		If htDefault.Item("Tab1Image") = 1 Then
			chkTab1Image.Checked = True
		End If
		chkTab1Movie.Checked = False
		If htDefault.Item("Tab1Movie") = 1 Then
			chkTab1Movie.Checked = True
		End If
		chkTab2Image.Checked = False
		If htDefault.Item("Tab2Image") = 1 Then
			chkTab2Image.Checked = True
		End If
		chkTab2Movie.Checked = False
		If htDefault.Item("Tab2Movie") = 1 Then
			chkTab2Movie.Checked = True
		End If
	End Sub

	''' <summary>
	''' Keeps the browser path, argument and browse button usable only while the browser flag is
	''' checked.
	''' </summary>
	Private Sub chkBrowserFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBrowserFlag.CheckedChanged
		If chkBrowserFlag.Checked Then
			txtBrowserPath.Enabled = True
			txtBrowserArg.Enabled = True
			btnBrowserPath.Enabled = True
		Else
			txtBrowserPath.Enabled = False
			txtBrowserArg.Enabled = False
			btnBrowserPath.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Opens a file dialog for picking the browser executable, starting in the Program Files
	''' folder. The filter offers EXE files first and all files second.
	''' </summary>
	Private Sub btnBrowserPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowserPath.Click
		Dim fileBrowser As New OpenFileDialog()
		Dim BrowserPath As String
		Try
			fileBrowser.InitialDirectory = "C:\Program Files"
			fileBrowser.Filter = "EXEファイル(*.exe)|*.exe|すべてのファイル(*.*)|*.*"
			fileBrowser.FilterIndex = 1
			fileBrowser.Title = "外部ブラウザの指定"
			' Cancelling the dialog returns before either text box is touched.
			If fileBrowser.ShowDialog() = DialogResult.OK Then
				BrowserPath = fileBrowser.FileName
			Else
				Return
			End If
			txtBrowserPath.Text = BrowserPath
			' Picking a file replaces any argument text the user typed with the literal "[URL]".
			txtBrowserArg.Text = "[URL]"
		Catch ex As Exception
			' Exceptions go to subErrorMessage along with this handler's name, and the form stays
			' open.
			subErrorMessage("btnBrowserPath_Click", ex)
		End Try
	End Sub

	Private Sub chkBgImageFlag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBgImageFlag.CheckedChanged
		If chkBgImageFlag.Checked Then
			txtBgImagePath.Enabled = True
			btnBgImagePath.Enabled = True
		Else
			txtBgImagePath.Enabled = False
			btnBgImagePath.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Opens a file dialog for the background image that offers only an all-files filter and sets
	''' no starting folder. Cancelling leaves the path box unchanged.
	''' </summary>
	Private Sub btnBgImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBgImagePath.Click
		Dim fileBgImage As New OpenFileDialog()
		Dim BgImagePath As String
		Try
			fileBgImage.Filter = "すべてのファイル(*.*)|*.*"
			fileBgImage.FilterIndex = 1
			fileBgImage.Title = "背景画像の指定"
			If fileBgImage.ShowDialog() = DialogResult.OK Then
				BgImagePath = fileBgImage.FileName
			Else
				Return
			End If
			txtBgImagePath.Text = BgImagePath
		Catch ex As Exception
			subErrorMessage("btnBgImage_Click", ex)
		End Try
	End Sub

End Class
