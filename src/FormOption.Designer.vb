Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOption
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.lblBrowserArg = New System.Windows.Forms.Label()
        Me.txtBrowserArg = New System.Windows.Forms.TextBox()
        Me.txtBrowserPath = New System.Windows.Forms.TextBox()
        Me.btnBrowserPath = New System.Windows.Forms.Button()
        Me.chkBrowserFlag = New System.Windows.Forms.CheckBox()
        Me.btnDefault1 = New System.Windows.Forms.Button()
        Me.lblResColor1 = New System.Windows.Forms.Label()
        Me.lblLabelResColor1 = New System.Windows.Forms.Label()
        Me.txtFilterLinks = New System.Windows.Forms.TextBox()
        Me.lblFilterLinks = New System.Windows.Forms.Label()
        Me.txtResLinks = New System.Windows.Forms.TextBox()
        Me.lblResLinks = New System.Windows.Forms.Label()
        Me.lblResColor2 = New System.Windows.Forms.Label()
        Me.lblResColor3 = New System.Windows.Forms.Label()
        Me.lblLabelResColor2 = New System.Windows.Forms.Label()
        Me.lblLabelResColor3 = New System.Windows.Forms.Label()
        Me.chkTasktray = New System.Windows.Forms.CheckBox()
        Me.chkMaximize = New System.Windows.Forms.CheckBox()
        Me.tabAppearance = New System.Windows.Forms.TabPage()
        Me.chkBgImageFlag = New System.Windows.Forms.CheckBox()
        Me.btnDefault2 = New System.Windows.Forms.Button()
        Me.btnBgImagePath = New System.Windows.Forms.Button()
        Me.txtBgImagePath = New System.Windows.Forms.TextBox()
        Me.lblTitleColor = New System.Windows.Forms.Label()
        Me.lblLabelTitleColor = New System.Windows.Forms.Label()
        Me.lblPopupColor = New System.Windows.Forms.Label()
        Me.lblLabelPopupColor = New System.Windows.Forms.Label()
        Me.lblBGColor = New System.Windows.Forms.Label()
        Me.lblNameColor = New System.Windows.Forms.Label()
        Me.lblLinkColor = New System.Windows.Forms.Label()
        Me.lblLetterColor = New System.Windows.Forms.Label()
        Me.txtFontSize = New System.Windows.Forms.TextBox()
        Me.lblUnit1 = New System.Windows.Forms.Label()
        Me.lblLabelFontSize = New System.Windows.Forms.Label()
        Me.lblLabelLinkColor = New System.Windows.Forms.Label()
        Me.lblLabelLetterColor = New System.Windows.Forms.Label()
        Me.lblLabelBGColor = New System.Windows.Forms.Label()
        Me.lblLabelNameColor = New System.Windows.Forms.Label()
        Me.tabThumbnail = New System.Windows.Forms.TabPage()
        Me.btnDefault3 = New System.Windows.Forms.Button()
        Me.grpTab2 = New System.Windows.Forms.GroupBox()
        Me.chkTab2Movie = New System.Windows.Forms.CheckBox()
        Me.chkTab2Image = New System.Windows.Forms.CheckBox()
        Me.grpTab1 = New System.Windows.Forms.GroupBox()
        Me.chkTab1Movie = New System.Windows.Forms.CheckBox()
        Me.chkTab1Image = New System.Windows.Forms.CheckBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabAppearance.SuspendLayout()
        Me.tabThumbnail.SuspendLayout()
        Me.grpTab2.SuspendLayout()
        Me.grpTab1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.tabGeneral)
        Me.TabControl.Controls.Add(Me.tabAppearance)
        Me.TabControl.Controls.Add(Me.tabThumbnail)
        Me.TabControl.Location = New System.Drawing.Point(12, 12)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(340, 310)
        Me.TabControl.TabIndex = 0
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.lblBrowserArg)
        Me.tabGeneral.Controls.Add(Me.txtBrowserArg)
        Me.tabGeneral.Controls.Add(Me.txtBrowserPath)
        Me.tabGeneral.Controls.Add(Me.btnBrowserPath)
        Me.tabGeneral.Controls.Add(Me.chkBrowserFlag)
        Me.tabGeneral.Controls.Add(Me.btnDefault1)
        Me.tabGeneral.Controls.Add(Me.lblResColor1)
        Me.tabGeneral.Controls.Add(Me.lblLabelResColor1)
        Me.tabGeneral.Controls.Add(Me.txtFilterLinks)
        Me.tabGeneral.Controls.Add(Me.lblFilterLinks)
        Me.tabGeneral.Controls.Add(Me.txtResLinks)
        Me.tabGeneral.Controls.Add(Me.lblResLinks)
        Me.tabGeneral.Controls.Add(Me.lblResColor2)
        Me.tabGeneral.Controls.Add(Me.lblResColor3)
        Me.tabGeneral.Controls.Add(Me.lblLabelResColor2)
        Me.tabGeneral.Controls.Add(Me.lblLabelResColor3)
        Me.tabGeneral.Controls.Add(Me.chkTasktray)
        Me.tabGeneral.Controls.Add(Me.chkMaximize)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 21)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(332, 285)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "全般"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'lblBrowserArg
        '
        Me.lblBrowserArg.AutoSize = True
        Me.lblBrowserArg.Location = New System.Drawing.Point(118, 202)
        Me.lblBrowserArg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBrowserArg.Name = "lblBrowserArg"
        Me.lblBrowserArg.Size = New System.Drawing.Size(49, 12)
        Me.lblBrowserArg.TabIndex = 99
        Me.lblBrowserArg.Text = "パラメータ"
        '
        'txtBrowserArg
        '
        Me.txtBrowserArg.Location = New System.Drawing.Point(172, 199)
        Me.txtBrowserArg.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBrowserArg.MaxLength = 1000
        Me.txtBrowserArg.Name = "txtBrowserArg"
        Me.txtBrowserArg.Size = New System.Drawing.Size(102, 19)
        Me.txtBrowserArg.TabIndex = 17
        '
        'txtBrowserPath
        '
        Me.txtBrowserPath.Location = New System.Drawing.Point(172, 176)
        Me.txtBrowserPath.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBrowserPath.MaxLength = 1000
        Me.txtBrowserPath.Name = "txtBrowserPath"
        Me.txtBrowserPath.Size = New System.Drawing.Size(102, 19)
        Me.txtBrowserPath.TabIndex = 15
        '
        'btnBrowserPath
        '
        Me.btnBrowserPath.Location = New System.Drawing.Point(279, 175)
        Me.btnBrowserPath.Name = "btnBrowserPath"
        Me.btnBrowserPath.Size = New System.Drawing.Size(40, 22)
        Me.btnBrowserPath.TabIndex = 16
        Me.btnBrowserPath.Text = "参照"
        Me.btnBrowserPath.UseVisualStyleBackColor = True
        '
        'chkBrowserFlag
        '
        Me.chkBrowserFlag.AutoSize = True
        Me.chkBrowserFlag.Location = New System.Drawing.Point(18, 176)
        Me.chkBrowserFlag.Name = "chkBrowserFlag"
        Me.chkBrowserFlag.Size = New System.Drawing.Size(117, 16)
        Me.chkBrowserFlag.TabIndex = 14
        Me.chkBrowserFlag.Text = "外部ブラウザを指定"
        Me.chkBrowserFlag.UseVisualStyleBackColor = True
        '
        'btnDefault1
        '
        Me.btnDefault1.Location = New System.Drawing.Point(219, 249)
        Me.btnDefault1.Name = "btnDefault1"
        Me.btnDefault1.Size = New System.Drawing.Size(100, 25)
        Me.btnDefault1.TabIndex = 18
        Me.btnDefault1.Text = "初期設定に戻す"
        Me.btnDefault1.UseVisualStyleBackColor = True
        '
        'lblResColor1
        '
        Me.lblResColor1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblResColor1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResColor1.Location = New System.Drawing.Point(172, 61)
        Me.lblResColor1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblResColor1.Name = "lblResColor1"
        Me.lblResColor1.Size = New System.Drawing.Size(25, 17)
        Me.lblResColor1.TabIndex = 99
        '
        'lblLabelResColor1
        '
        Me.lblLabelResColor1.AutoSize = True
        Me.lblLabelResColor1.Location = New System.Drawing.Point(16, 61)
        Me.lblLabelResColor1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelResColor1.Name = "lblLabelResColor1"
        Me.lblLabelResColor1.Size = New System.Drawing.Size(113, 12)
        Me.lblLabelResColor1.TabIndex = 99
        Me.lblLabelResColor1.Text = "リンクが無いレス番の色"
        '
        'txtFilterLinks
        '
        Me.txtFilterLinks.Location = New System.Drawing.Point(172, 153)
        Me.txtFilterLinks.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFilterLinks.MaxLength = 1000
        Me.txtFilterLinks.Name = "txtFilterLinks"
        Me.txtFilterLinks.Size = New System.Drawing.Size(33, 19)
        Me.txtFilterLinks.TabIndex = 13
        '
        'lblFilterLinks
        '
        Me.lblFilterLinks.AutoSize = True
        Me.lblFilterLinks.Location = New System.Drawing.Point(16, 153)
        Me.lblFilterLinks.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilterLinks.Name = "lblFilterLinks"
        Me.lblFilterLinks.Size = New System.Drawing.Size(124, 12)
        Me.lblFilterLinks.TabIndex = 99
        Me.lblFilterLinks.Text = "抽出するレス番のリンク数"
        '
        'txtResLinks
        '
        Me.txtResLinks.Location = New System.Drawing.Point(172, 130)
        Me.txtResLinks.Margin = New System.Windows.Forms.Padding(2)
        Me.txtResLinks.MaxLength = 1000
        Me.txtResLinks.Name = "txtResLinks"
        Me.txtResLinks.Size = New System.Drawing.Size(33, 19)
        Me.txtResLinks.TabIndex = 12
        '
        'lblResLinks
        '
        Me.lblResLinks.AutoSize = True
        Me.lblResLinks.Location = New System.Drawing.Point(16, 130)
        Me.lblResLinks.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblResLinks.Name = "lblResLinks"
        Me.lblResLinks.Size = New System.Drawing.Size(137, 12)
        Me.lblResLinks.TabIndex = 99
        Me.lblResLinks.Text = "リンクが多いレス番のリンク数"
        '
        'lblResColor2
        '
        Me.lblResColor2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblResColor2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResColor2.Location = New System.Drawing.Point(172, 84)
        Me.lblResColor2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblResColor2.Name = "lblResColor2"
        Me.lblResColor2.Size = New System.Drawing.Size(25, 17)
        Me.lblResColor2.TabIndex = 99
        '
        'lblResColor3
        '
        Me.lblResColor3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblResColor3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResColor3.Location = New System.Drawing.Point(172, 107)
        Me.lblResColor3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblResColor3.Name = "lblResColor3"
        Me.lblResColor3.Size = New System.Drawing.Size(25, 17)
        Me.lblResColor3.TabIndex = 99
        '
        'lblLabelResColor2
        '
        Me.lblLabelResColor2.AutoSize = True
        Me.lblLabelResColor2.Location = New System.Drawing.Point(16, 84)
        Me.lblLabelResColor2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelResColor2.Name = "lblLabelResColor2"
        Me.lblLabelResColor2.Size = New System.Drawing.Size(109, 12)
        Me.lblLabelResColor2.TabIndex = 99
        Me.lblLabelResColor2.Text = "リンクされたレス番の色"
        '
        'lblLabelResColor3
        '
        Me.lblLabelResColor3.AutoSize = True
        Me.lblLabelResColor3.Location = New System.Drawing.Point(16, 107)
        Me.lblLabelResColor3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelResColor3.Name = "lblLabelResColor3"
        Me.lblLabelResColor3.Size = New System.Drawing.Size(113, 12)
        Me.lblLabelResColor3.TabIndex = 99
        Me.lblLabelResColor3.Text = "リンクが多いレス番の色"
        '
        'chkTasktray
        '
        Me.chkTasktray.AutoSize = True
        Me.chkTasktray.Location = New System.Drawing.Point(16, 38)
        Me.chkTasktray.Name = "chkTasktray"
        Me.chkTasktray.Size = New System.Drawing.Size(127, 16)
        Me.chkTasktray.TabIndex = 11
        Me.chkTasktray.Text = "タスクトレイに常駐する"
        Me.chkTasktray.UseVisualStyleBackColor = True
        '
        'chkMaximize
        '
        Me.chkMaximize.AutoSize = True
        Me.chkMaximize.Location = New System.Drawing.Point(16, 15)
        Me.chkMaximize.Name = "chkMaximize"
        Me.chkMaximize.Size = New System.Drawing.Size(124, 16)
        Me.chkMaximize.TabIndex = 10
        Me.chkMaximize.Text = "起動時に最大化する"
        Me.chkMaximize.UseVisualStyleBackColor = True
        '
        'tabAppearance
        '
        Me.tabAppearance.Controls.Add(Me.chkBgImageFlag)
        Me.tabAppearance.Controls.Add(Me.btnDefault2)
        Me.tabAppearance.Controls.Add(Me.btnBgImagePath)
        Me.tabAppearance.Controls.Add(Me.txtBgImagePath)
        Me.tabAppearance.Controls.Add(Me.lblTitleColor)
        Me.tabAppearance.Controls.Add(Me.lblLabelTitleColor)
        Me.tabAppearance.Controls.Add(Me.lblPopupColor)
        Me.tabAppearance.Controls.Add(Me.lblLabelPopupColor)
        Me.tabAppearance.Controls.Add(Me.lblBGColor)
        Me.tabAppearance.Controls.Add(Me.lblNameColor)
        Me.tabAppearance.Controls.Add(Me.lblLinkColor)
        Me.tabAppearance.Controls.Add(Me.lblLetterColor)
        Me.tabAppearance.Controls.Add(Me.txtFontSize)
        Me.tabAppearance.Controls.Add(Me.lblUnit1)
        Me.tabAppearance.Controls.Add(Me.lblLabelFontSize)
        Me.tabAppearance.Controls.Add(Me.lblLabelLinkColor)
        Me.tabAppearance.Controls.Add(Me.lblLabelLetterColor)
        Me.tabAppearance.Controls.Add(Me.lblLabelBGColor)
        Me.tabAppearance.Controls.Add(Me.lblLabelNameColor)
        Me.tabAppearance.Location = New System.Drawing.Point(4, 21)
        Me.tabAppearance.Name = "tabAppearance"
        Me.tabAppearance.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAppearance.Size = New System.Drawing.Size(332, 285)
        Me.tabAppearance.TabIndex = 1
        Me.tabAppearance.Text = "外観"
        Me.tabAppearance.UseVisualStyleBackColor = True
        '
        'chkBgImageFlag
        '
        Me.chkBgImageFlag.AutoSize = True
        Me.chkBgImageFlag.Location = New System.Drawing.Point(18, 178)
        Me.chkBgImageFlag.Name = "chkBgImageFlag"
        Me.chkBgImageFlag.Size = New System.Drawing.Size(105, 16)
        Me.chkBgImageFlag.TabIndex = 21
        Me.chkBgImageFlag.Text = "背景画像を指定"
        Me.chkBgImageFlag.UseVisualStyleBackColor = True
        '
        'btnDefault2
        '
        Me.btnDefault2.Location = New System.Drawing.Point(219, 249)
        Me.btnDefault2.Name = "btnDefault2"
        Me.btnDefault2.Size = New System.Drawing.Size(100, 25)
        Me.btnDefault2.TabIndex = 24
        Me.btnDefault2.Text = "初期設定に戻す"
        Me.btnDefault2.UseVisualStyleBackColor = True
        '
        'btnBgImagePath
        '
        Me.btnBgImagePath.Location = New System.Drawing.Point(279, 175)
        Me.btnBgImagePath.Name = "btnBgImagePath"
        Me.btnBgImagePath.Size = New System.Drawing.Size(40, 22)
        Me.btnBgImagePath.TabIndex = 23
        Me.btnBgImagePath.Text = "参照"
        Me.btnBgImagePath.UseVisualStyleBackColor = True
        '
        'txtBgImagePath
        '
        Me.txtBgImagePath.Location = New System.Drawing.Point(131, 176)
        Me.txtBgImagePath.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBgImagePath.MaxLength = 1000
        Me.txtBgImagePath.Name = "txtBgImagePath"
        Me.txtBgImagePath.Size = New System.Drawing.Size(143, 19)
        Me.txtBgImagePath.TabIndex = 22
        '
        'lblTitleColor
        '
        Me.lblTitleColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTitleColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitleColor.Location = New System.Drawing.Point(131, 82)
        Me.lblTitleColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitleColor.Name = "lblTitleColor"
        Me.lblTitleColor.Size = New System.Drawing.Size(25, 17)
        Me.lblTitleColor.TabIndex = 99
        '
        'lblLabelTitleColor
        '
        Me.lblLabelTitleColor.AutoSize = True
        Me.lblLabelTitleColor.Location = New System.Drawing.Point(18, 84)
        Me.lblLabelTitleColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelTitleColor.Name = "lblLabelTitleColor"
        Me.lblLabelTitleColor.Size = New System.Drawing.Size(62, 12)
        Me.lblLabelTitleColor.TabIndex = 99
        Me.lblLabelTitleColor.Text = "タイトルの色"
        '
        'lblPopupColor
        '
        Me.lblPopupColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPopupColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPopupColor.Location = New System.Drawing.Point(131, 128)
        Me.lblPopupColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPopupColor.Name = "lblPopupColor"
        Me.lblPopupColor.Size = New System.Drawing.Size(25, 17)
        Me.lblPopupColor.TabIndex = 99
        '
        'lblLabelPopupColor
        '
        Me.lblLabelPopupColor.AutoSize = True
        Me.lblLabelPopupColor.Location = New System.Drawing.Point(18, 130)
        Me.lblLabelPopupColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelPopupColor.Name = "lblLabelPopupColor"
        Me.lblLabelPopupColor.Size = New System.Drawing.Size(102, 12)
        Me.lblLabelPopupColor.TabIndex = 99
        Me.lblLabelPopupColor.Text = "ポップアップの背景色"
        '
        'lblBGColor
        '
        Me.lblBGColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBGColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBGColor.Location = New System.Drawing.Point(131, 105)
        Me.lblBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBGColor.Name = "lblBGColor"
        Me.lblBGColor.Size = New System.Drawing.Size(25, 17)
        Me.lblBGColor.TabIndex = 99
        '
        'lblNameColor
        '
        Me.lblNameColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNameColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNameColor.Location = New System.Drawing.Point(131, 59)
        Me.lblNameColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNameColor.Name = "lblNameColor"
        Me.lblNameColor.Size = New System.Drawing.Size(25, 17)
        Me.lblNameColor.TabIndex = 99
        '
        'lblLinkColor
        '
        Me.lblLinkColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLinkColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinkColor.Location = New System.Drawing.Point(131, 36)
        Me.lblLinkColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLinkColor.Name = "lblLinkColor"
        Me.lblLinkColor.Size = New System.Drawing.Size(25, 17)
        Me.lblLinkColor.TabIndex = 99
        '
        'lblLetterColor
        '
        Me.lblLetterColor.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLetterColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLetterColor.Location = New System.Drawing.Point(131, 13)
        Me.lblLetterColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLetterColor.Name = "lblLetterColor"
        Me.lblLetterColor.Size = New System.Drawing.Size(25, 17)
        Me.lblLetterColor.TabIndex = 99
        '
        'txtFontSize
        '
        Me.txtFontSize.Location = New System.Drawing.Point(131, 151)
        Me.txtFontSize.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFontSize.MaxLength = 1000
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(33, 19)
        Me.txtFontSize.TabIndex = 20
        '
        'lblUnit1
        '
        Me.lblUnit1.AutoSize = True
        Me.lblUnit1.Location = New System.Drawing.Point(166, 154)
        Me.lblUnit1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblUnit1.Name = "lblUnit1"
        Me.lblUnit1.Size = New System.Drawing.Size(15, 12)
        Me.lblUnit1.TabIndex = 99
        Me.lblUnit1.Text = "pt"
        '
        'lblLabelFontSize
        '
        Me.lblLabelFontSize.AutoSize = True
        Me.lblLabelFontSize.Location = New System.Drawing.Point(18, 153)
        Me.lblLabelFontSize.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelFontSize.Name = "lblLabelFontSize"
        Me.lblLabelFontSize.Size = New System.Drawing.Size(77, 12)
        Me.lblLabelFontSize.TabIndex = 99
        Me.lblLabelFontSize.Text = "フォントの大きさ"
        '
        'lblLabelLinkColor
        '
        Me.lblLabelLinkColor.AutoSize = True
        Me.lblLabelLinkColor.Location = New System.Drawing.Point(18, 38)
        Me.lblLabelLinkColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelLinkColor.Name = "lblLabelLinkColor"
        Me.lblLabelLinkColor.Size = New System.Drawing.Size(51, 12)
        Me.lblLabelLinkColor.TabIndex = 99
        Me.lblLabelLinkColor.Text = "リンクの色"
        '
        'lblLabelLetterColor
        '
        Me.lblLabelLetterColor.AutoSize = True
        Me.lblLabelLetterColor.Location = New System.Drawing.Point(18, 15)
        Me.lblLabelLetterColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelLetterColor.Name = "lblLabelLetterColor"
        Me.lblLabelLetterColor.Size = New System.Drawing.Size(41, 12)
        Me.lblLabelLetterColor.TabIndex = 99
        Me.lblLabelLetterColor.Text = "文字色"
        '
        'lblLabelBGColor
        '
        Me.lblLabelBGColor.AutoSize = True
        Me.lblLabelBGColor.Location = New System.Drawing.Point(18, 107)
        Me.lblLabelBGColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelBGColor.Name = "lblLabelBGColor"
        Me.lblLabelBGColor.Size = New System.Drawing.Size(41, 12)
        Me.lblLabelBGColor.TabIndex = 99
        Me.lblLabelBGColor.Text = "背景色"
        '
        'lblLabelNameColor
        '
        Me.lblLabelNameColor.AutoSize = True
        Me.lblLabelNameColor.Location = New System.Drawing.Point(18, 61)
        Me.lblLabelNameColor.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLabelNameColor.Name = "lblLabelNameColor"
        Me.lblLabelNameColor.Size = New System.Drawing.Size(63, 12)
        Me.lblLabelNameColor.TabIndex = 99
        Me.lblLabelNameColor.Text = "名前欄の色"
        '
        'tabThumbnail
        '
        Me.tabThumbnail.Controls.Add(Me.btnDefault3)
        Me.tabThumbnail.Controls.Add(Me.grpTab2)
        Me.tabThumbnail.Controls.Add(Me.grpTab1)
        Me.tabThumbnail.Location = New System.Drawing.Point(4, 21)
        Me.tabThumbnail.Name = "tabThumbnail"
        Me.tabThumbnail.Padding = New System.Windows.Forms.Padding(3)
        Me.tabThumbnail.Size = New System.Drawing.Size(332, 285)
        Me.tabThumbnail.TabIndex = 2
        Me.tabThumbnail.Text = "サムネイル"
        Me.tabThumbnail.UseVisualStyleBackColor = True
        '
        'btnDefault3
        '
        Me.btnDefault3.Location = New System.Drawing.Point(219, 249)
        Me.btnDefault3.Name = "btnDefault3"
        Me.btnDefault3.Size = New System.Drawing.Size(100, 25)
        Me.btnDefault3.TabIndex = 34
        Me.btnDefault3.Text = "初期設定に戻す"
        Me.btnDefault3.UseVisualStyleBackColor = True
        '
        'grpTab2
        '
        Me.grpTab2.Controls.Add(Me.chkTab2Movie)
        Me.grpTab2.Controls.Add(Me.chkTab2Image)
        Me.grpTab2.Location = New System.Drawing.Point(11, 97)
        Me.grpTab2.Name = "grpTab2"
        Me.grpTab2.Size = New System.Drawing.Size(307, 70)
        Me.grpTab2.TabIndex = 99
        Me.grpTab2.TabStop = False
        Me.grpTab2.Text = "画像・動画タブ"
        '
        'chkTab2Movie
        '
        Me.chkTab2Movie.AutoSize = True
        Me.chkTab2Movie.Location = New System.Drawing.Point(19, 44)
        Me.chkTab2Movie.Name = "chkTab2Movie"
        Me.chkTab2Movie.Size = New System.Drawing.Size(159, 16)
        Me.chkTab2Movie.TabIndex = 33
        Me.chkTab2Movie.Text = "動画のサムネイルを表示する"
        Me.chkTab2Movie.UseVisualStyleBackColor = True
        '
        'chkTab2Image
        '
        Me.chkTab2Image.AutoSize = True
        Me.chkTab2Image.Location = New System.Drawing.Point(19, 22)
        Me.chkTab2Image.Name = "chkTab2Image"
        Me.chkTab2Image.Size = New System.Drawing.Size(159, 16)
        Me.chkTab2Image.TabIndex = 32
        Me.chkTab2Image.Text = "画像のサムネイルを表示する"
        Me.chkTab2Image.UseVisualStyleBackColor = True
        '
        'grpTab1
        '
        Me.grpTab1.Controls.Add(Me.chkTab1Movie)
        Me.grpTab1.Controls.Add(Me.chkTab1Image)
        Me.grpTab1.Location = New System.Drawing.Point(11, 16)
        Me.grpTab1.Name = "grpTab1"
        Me.grpTab1.Size = New System.Drawing.Size(307, 70)
        Me.grpTab1.TabIndex = 99
        Me.grpTab1.TabStop = False
        Me.grpTab1.Text = "赤レスタブ"
        '
        'chkTab1Movie
        '
        Me.chkTab1Movie.AutoSize = True
        Me.chkTab1Movie.Location = New System.Drawing.Point(19, 44)
        Me.chkTab1Movie.Name = "chkTab1Movie"
        Me.chkTab1Movie.Size = New System.Drawing.Size(159, 16)
        Me.chkTab1Movie.TabIndex = 31
        Me.chkTab1Movie.Text = "動画のサムネイルを表示する"
        Me.chkTab1Movie.UseVisualStyleBackColor = True
        '
        'chkTab1Image
        '
        Me.chkTab1Image.AutoSize = True
        Me.chkTab1Image.Location = New System.Drawing.Point(19, 22)
        Me.chkTab1Image.Name = "chkTab1Image"
        Me.chkTab1Image.Size = New System.Drawing.Size(159, 16)
        Me.chkTab1Image.TabIndex = 30
        Me.chkTab1Image.Text = "画像のサムネイルを表示する"
        Me.chkTab1Image.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(117, 330)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(65, 25)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(188, 330)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(65, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FormOption
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(362, 365)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "オプション"
        Me.TabControl.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabAppearance.ResumeLayout(False)
        Me.tabAppearance.PerformLayout()
        Me.tabThumbnail.ResumeLayout(False)
        Me.grpTab2.ResumeLayout(False)
        Me.grpTab2.PerformLayout()
        Me.grpTab1.ResumeLayout(False)
        Me.grpTab1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabAppearance As System.Windows.Forms.TabPage
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkTasktray As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaximize As System.Windows.Forms.CheckBox
    Friend WithEvents lblBGColor As System.Windows.Forms.Label
    Friend WithEvents lblNameColor As System.Windows.Forms.Label
    Friend WithEvents lblLinkColor As System.Windows.Forms.Label
    Friend WithEvents lblLetterColor As System.Windows.Forms.Label
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox
    Friend WithEvents lblUnit1 As System.Windows.Forms.Label
    Friend WithEvents lblLabelFontSize As System.Windows.Forms.Label
    Friend WithEvents lblLabelLinkColor As System.Windows.Forms.Label
    Friend WithEvents lblLabelLetterColor As System.Windows.Forms.Label
    Friend WithEvents lblLabelBGColor As System.Windows.Forms.Label
    Friend WithEvents lblLabelNameColor As System.Windows.Forms.Label
    Friend WithEvents lblResColor2 As System.Windows.Forms.Label
    Friend WithEvents lblResColor3 As System.Windows.Forms.Label
    Friend WithEvents lblLabelResColor2 As System.Windows.Forms.Label
    Friend WithEvents lblLabelResColor3 As System.Windows.Forms.Label
    Friend WithEvents txtFilterLinks As System.Windows.Forms.TextBox
    Friend WithEvents lblFilterLinks As System.Windows.Forms.Label
    Friend WithEvents txtResLinks As System.Windows.Forms.TextBox
    Friend WithEvents lblResLinks As System.Windows.Forms.Label
    Friend WithEvents lblPopupColor As System.Windows.Forms.Label
    Friend WithEvents lblLabelPopupColor As System.Windows.Forms.Label
    Friend WithEvents lblResColor1 As System.Windows.Forms.Label
    Friend WithEvents lblLabelResColor1 As System.Windows.Forms.Label
    Friend WithEvents lblTitleColor As System.Windows.Forms.Label
    Friend WithEvents lblLabelTitleColor As System.Windows.Forms.Label
    Friend WithEvents btnBgImagePath As System.Windows.Forms.Button
    Friend WithEvents txtBgImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnDefault1 As System.Windows.Forms.Button
    Friend WithEvents btnDefault2 As System.Windows.Forms.Button
    Friend WithEvents tabThumbnail As System.Windows.Forms.TabPage
    Friend WithEvents grpTab2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTab2Movie As System.Windows.Forms.CheckBox
    Friend WithEvents chkTab2Image As System.Windows.Forms.CheckBox
    Friend WithEvents grpTab1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTab1Movie As System.Windows.Forms.CheckBox
    Friend WithEvents chkTab1Image As System.Windows.Forms.CheckBox
    Friend WithEvents btnDefault3 As System.Windows.Forms.Button
    Friend WithEvents btnBrowserPath As System.Windows.Forms.Button
    Friend WithEvents txtBrowserPath As System.Windows.Forms.TextBox
    Friend WithEvents chkBrowserFlag As System.Windows.Forms.CheckBox
    Friend WithEvents txtBrowserArg As System.Windows.Forms.TextBox
    Friend WithEvents chkBgImageFlag As System.Windows.Forms.CheckBox
    Friend WithEvents lblBrowserArg As System.Windows.Forms.Label
End Class
