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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.tsmenuOperation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuMinimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnQuit = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tab1 = New System.Windows.Forms.TabPage()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.tab2 = New System.Windows.Forms.TabPage()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tslblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip_Tray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.trayShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.trayQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tab1.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip_Tray.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuOperation, Me.tsmenuTool})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip1.TabIndex = 97
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'tsmenuOperation
        '
        Me.tsmenuOperation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuStop, Me.tsmenuTab, Me.tsmenuMinimize, Me.tsmenuQuit})
        Me.tsmenuOperation.Name = "tsmenuOperation"
        Me.tsmenuOperation.Size = New System.Drawing.Size(61, 20)
        Me.tsmenuOperation.Text = "操作(&O)_"
        '
        'tsmenuStop
        '
        Me.tsmenuStop.Name = "tsmenuStop"
        Me.tsmenuStop.ShortcutKeyDisplayString = "Ctrl + S"
        Me.tsmenuStop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmenuStop.Size = New System.Drawing.Size(230, 22)
        Me.tsmenuStop.Text = "ページ読み込み中止(&S)"
        '
        'tsmenuTab
        '
        Me.tsmenuTab.Name = "tsmenuTab"
        Me.tsmenuTab.ShortcutKeyDisplayString = "Ctrl + Tab"
        Me.tsmenuTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Tab), System.Windows.Forms.Keys)
        Me.tsmenuTab.Size = New System.Drawing.Size(230, 22)
        Me.tsmenuTab.Text = "タブの切り替え"
        '
        'tsmenuMinimize
        '
        Me.tsmenuMinimize.Name = "tsmenuMinimize"
        Me.tsmenuMinimize.ShortcutKeyDisplayString = "Ctrl + W"
        Me.tsmenuMinimize.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.tsmenuMinimize.Size = New System.Drawing.Size(230, 22)
        Me.tsmenuMinimize.Text = "ウィンドウの最小化"
        '
        'tsmenuQuit
        '
        Me.tsmenuQuit.Name = "tsmenuQuit"
        Me.tsmenuQuit.ShortcutKeyDisplayString = "Esc"
        Me.tsmenuQuit.Size = New System.Drawing.Size(230, 22)
        Me.tsmenuQuit.Text = "終了(&X)"
        '
        'tsmenuTool
        '
        Me.tsmenuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmenuOption, Me.tsmenuVersion})
        Me.tsmenuTool.Name = "tsmenuTool"
        Me.tsmenuTool.Size = New System.Drawing.Size(61, 20)
        Me.tsmenuTool.Text = "ツール(&T)"
        '
        'tsmenuOption
        '
        Me.tsmenuOption.Name = "tsmenuOption"
        Me.tsmenuOption.ShortcutKeyDisplayString = "Ctrl + T"
        Me.tsmenuOption.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmenuOption.Size = New System.Drawing.Size(174, 22)
        Me.tsmenuOption.Text = "オプション(&O)"
        '
        'tsmenuVersion
        '
        Me.tsmenuVersion.Name = "tsmenuVersion"
        Me.tsmenuVersion.Size = New System.Drawing.Size(174, 22)
        Me.tsmenuVersion.Text = "バージョン情報(&V)"
        '
        'btnQuit
        '
        Me.btnQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnQuit.Location = New System.Drawing.Point(12, 40)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(48, 36)
        Me.btnQuit.TabIndex = 99
        Me.btnQuit.TabStop = False
        Me.btnQuit.Text = "終了"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tab1)
        Me.TabControl1.Controls.Add(Me.tab2)
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(632, 398)
        Me.TabControl1.TabIndex = 0
        '
        'tab1
        '
        Me.tab1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tab1.Controls.Add(Me.WebBrowser1)
        Me.tab1.Location = New System.Drawing.Point(4, 21)
        Me.tab1.Name = "tab1"
        Me.tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.tab1.Size = New System.Drawing.Size(624, 373)
        Me.tab1.TabIndex = 0
        Me.tab1.Text = "　赤レス　"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(618, 367)
        Me.WebBrowser1.TabIndex = 1
        '
        'tab2
        '
        Me.tab2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tab2.Controls.Add(Me.WebBrowser2)
        Me.tab2.Location = New System.Drawing.Point(4, 21)
        Me.tab2.Name = "tab2"
        Me.tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.tab2.Size = New System.Drawing.Size(624, 373)
        Me.tab2.TabIndex = 1
        Me.tab2.Text = "画像・動画"
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(618, 367)
        Me.WebBrowser2.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 423)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip1.TabIndex = 98
        '
        'tslblStatus
        '
        Me.tslblStatus.Name = "tslblStatus"
        Me.tslblStatus.Size = New System.Drawing.Size(0, 17)
        Me.tslblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip1
        '
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip_Tray
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip_Tray
        '
        Me.ContextMenuStrip_Tray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.trayShow, Me.trayOption, Me.trayQuit})
        Me.ContextMenuStrip_Tray.Name = "ContextMenuStrip_Tray"
        Me.ContextMenuStrip_Tray.Size = New System.Drawing.Size(137, 70)
        '
        'trayShow
        '
        Me.trayShow.Name = "trayShow"
        Me.trayShow.Size = New System.Drawing.Size(136, 22)
        Me.trayShow.Text = "表示/非表示"
        '
        'trayOption
        '
        Me.trayOption.Name = "trayOption"
        Me.trayOption.Size = New System.Drawing.Size(136, 22)
        Me.trayOption.Text = "オプション"
        '
        'trayQuit
        '
        Me.trayQuit.Name = "trayQuit"
        Me.trayQuit.Size = New System.Drawing.Size(136, 22)
        Me.trayQuit.Text = "終了"
        '
        'BackgroundWorker1
        '
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "blank_image.png")
        Me.ImageList1.Images.SetKeyName(1, "getting_file.png")
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnQuit
        Me.ClientSize = New System.Drawing.Size(632, 445)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnQuit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tab1.ResumeLayout(False)
        Me.tab2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip_Tray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmenuOperation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tab1 As System.Windows.Forms.TabPage
    Friend WithEvents tab2 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tslblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsmenuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip_Tray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents trayShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents trayQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents tsmenuTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuVersion As System.Windows.Forms.ToolStripMenuItem

End Class
